Partial Class dialog_controllereinstellungen
    Inherits my_dialog

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.tab_einstellungen = New System.Windows.Forms.TabControl()
        Me.tab_controller_basics = New Calleza.my_Tabpage()
        Me.ud_pulselength = New Calleza.my_ud()
        Me.chk_invert_grbl_enable = New Calleza.my_checkbox()
        Me.btn_controller_restore = New Calleza.my_button()
        Me.My_Label8 = New Calleza.my_Label()
        Me.My_Label7 = New Calleza.my_Label()
        Me.My_Label6 = New Calleza.my_Label()
        Me.My_Label5 = New Calleza.my_Label()
        Me.My_Label4 = New Calleza.my_Label()
        Me.My_Label1 = New Calleza.my_Label()
        Me.chk_invert_z = New Calleza.my_checkbox()
        Me.ud_inertia_x = New Calleza.my_ud()
        Me.chk_invert_y = New Calleza.my_checkbox()
        Me.ud_inertia_y = New Calleza.my_ud()
        Me.chk_invert_x = New Calleza.my_checkbox()
        Me.ud_inertia_z = New Calleza.my_ud()
        Me.ud_steps_rev_z = New Calleza.my_ud()
        Me.My_Label2 = New Calleza.my_Label()
        Me.My_Label3 = New Calleza.my_Label()
        Me.ud_distance_rev_y = New Calleza.my_ud()
        Me.ud_distance_rev_z = New Calleza.my_ud()
        Me.ud_steps_rev_y = New Calleza.my_ud()
        Me.btn_cnc_save = New Calleza.my_button()
        Me.btn_cnc_open = New Calleza.my_button()
        Me.lst_controller = New Calleza.my_dropdown()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.tab_cnc_overview = New Calleza.my_Tabpage()
        Me.ct_cnc_overview = New Calleza.my_colortext()
        Me.tab_cnc_installation = New Calleza.my_Tabpage()
        Me.ct_cnc_installation = New Calleza.my_colortext()
        Me.grp_status = New Calleza.my_GroupBox()
        Me.CT_Status = New Calleza.my_colortext()
        Me.lst_ports = New Calleza.my_dropdown()
        Me.ud_steps_rev_x = New Calleza.my_ud()
        Me.ud_distance_rev_x = New Calleza.my_ud()
        Me.btn_apply = New Calleza.my_button()
        Me.ud_acceleration_distance = New Calleza.my_ud()
        Me.ud_max_feed_x = New Calleza.my_ud()
        Me.ud_max_feed_y = New Calleza.my_ud()
        Me.ud_max_feed_z = New Calleza.my_ud()
        Me.ud_min_feed = New Calleza.my_ud()
        Me.tab_controller_spindle = New Calleza.my_Tabpage()
        Me.lst_spindel_preset = New Calleza.my_dropdown()
        Me.ud_pwm_min = New Calleza.my_ud()
        Me.ud_pwm_max = New Calleza.my_ud()
        Me.lst_pwm_prescaler = New Calleza.my_dropdown()
        Me.chk_spindle_invert = New Calleza.my_checkbox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tab_spindel1 = New Calleza.my_Tabpage()
        Me.ct_spindel1 = New Calleza.my_colortext()
        Me.tab_spindel2 = New Calleza.my_Tabpage()
        Me.ct_spindel2 = New Calleza.my_colortext()
        Me.ud_spindel_min = New Calleza.my_ud()
        Me.ud_spindel_max = New Calleza.my_ud()
        Me.ud_spindel_delay = New Calleza.my_ud()
        Me.tab_controller_inputs = New Calleza.my_Tabpage()
        Me.lbl_input_function = New Calleza.my_Label()
        Me.lbl_input_name = New Calleza.my_Label()
        Me.lbl_input_status = New Calleza.my_label_senkrecht()
        Me.lbl_input_pullup = New Calleza.my_label_senkrecht()
        Me.lbl_input_logic = New Calleza.my_label_senkrecht()
        Me.ct_inputs = New Calleza.my_colortext()
        Me.tab_controller_outputs = New Calleza.my_Tabpage()
        Me.tab_controller_softlimits = New Calleza.my_Tabpage()
        Me.btn_parkpos = New Calleza.my_button()
        Me.chk_park_unterbrechung = New Calleza.my_checkbox()
        Me.chk_park_ende = New Calleza.my_checkbox()
        Me.chk_park_start = New Calleza.my_checkbox()
        Me.chk_auto_home = New Calleza.my_checkbox()
        Me.chk_schrittverlust = New Calleza.my_checkbox()
        Me.chk_ref_nullen = New Calleza.my_checkbox()
        Me.chk_park_home = New Calleza.my_checkbox()
        Me.lst_refz = New Calleza.my_dropdown()
        Me.lst_refy = New Calleza.my_dropdown()
        Me.lst_refx = New Calleza.my_dropdown()
        Me.My_colortext1 = New Calleza.my_colortext()
        Me.chk_maschine_arbeitsraumbegrenzung = New Calleza.my_checkbox()
        Me.ud_maschine_fref2 = New Calleza.my_ud()
        Me.ud_maschine_fref1 = New Calleza.my_ud()
        Me.ud_maschine_bremsstrecke = New Calleza.my_ud()
        Me.ud_maschine_begrenzung_z = New Calleza.my_ud()
        Me.ud_maschine_begrenzung_y = New Calleza.my_ud()
        Me.ud_maschine_begrenzung_x = New Calleza.my_ud()
        Me.tab_controller_tool_probe = New Calleza.my_Tabpage()
        Me.ud_längensensor_fixed_Z = New Calleza.my_ud()
        Me.chk_längensensor_fixed_Z = New Calleza.my_checkbox()
        Me.chk_längensensor_fixpos = New Calleza.my_checkbox()
        Me.My_colortext2 = New Calleza.my_colortext()
        Me.ud_längensensor_rückfahrweg = New Calleza.my_ud()
        Me.ud_längensensor_f = New Calleza.my_ud()
        Me.tab_controller_tastblock = New Calleza.my_Tabpage()
        Me.My_colortext3 = New Calleza.my_colortext()
        Me.ud_tastblock_winkelmessabstand = New Calleza.my_ud()
        Me.ud_tastblock_maxabstand = New Calleza.my_ud()
        Me.ud_tastblock_rand_z = New Calleza.my_ud()
        Me.ud_tastblock_rand_y = New Calleza.my_ud()
        Me.ud_tastblock_rand_x = New Calleza.my_ud()
        Me.ud_tastblock_f = New Calleza.my_ud()
        Me.tab_controller_keyboard = New Calleza.my_Tabpage()
        Me.chk_keyboard = New Calleza.my_checkbox()
        Me.lbl_no_key_pressed = New Calleza.my_Label()
        Me.lbl_keyboard_speed_5 = New Calleza.my_Label()
        Me.lbl_keyboard_speed_4 = New Calleza.my_Label()
        Me.lbl_keyboard_speed_3 = New Calleza.my_Label()
        Me.edt_key_19 = New Calleza.my_textbox()
        Me.edt_key_18 = New Calleza.my_textbox()
        Me.edt_key_17 = New Calleza.my_textbox()
        Me.ud_speed_4 = New Calleza.my_ud()
        Me.ud_speed_1 = New Calleza.my_ud()
        Me.ud_speed_5 = New Calleza.my_ud()
        Me.ud_speed_3 = New Calleza.my_ud()
        Me.ud_speed_2 = New Calleza.my_ud()
        Me.edt_key_16 = New Calleza.my_textbox()
        Me.edt_key_15 = New Calleza.my_textbox()
        Me.lbl_keyboard_speed_2 = New Calleza.my_Label()
        Me.lbl_keyboard_speed = New Calleza.my_Label()
        Me.lbl_feed = New Calleza.my_Label()
        Me.lbl_key = New Calleza.my_Label()
        Me.lbl_speed_level_step = New Calleza.my_Label()
        Me.edt_key_13 = New Calleza.my_lbltext()
        Me.edt_key_12 = New Calleza.my_lbltext()
        Me.edt_key_11 = New Calleza.my_lbltext()
        Me.edt_key_10 = New Calleza.my_lbltext()
        Me.edt_key_14 = New Calleza.my_lbltext()
        Me.edt_key_01 = New Calleza.my_textbox()
        Me.edt_key_02 = New Calleza.my_textbox()
        Me.edt_key_09 = New Calleza.my_textbox()
        Me.edt_key_03 = New Calleza.my_textbox()
        Me.edt_key_08 = New Calleza.my_textbox()
        Me.edt_key_04 = New Calleza.my_textbox()
        Me.edt_key_05 = New Calleza.my_textbox()
        Me.edt_key_00 = New Calleza.my_textbox()
        Me.edt_key_06 = New Calleza.my_textbox()
        Me.edt_key_07 = New Calleza.my_textbox()
        Me.Pic_Manual_Move = New System.Windows.Forms.PictureBox()
        Me.tab_controller_gamepad = New Calleza.my_Tabpage()
        Me.ud_gamepad_expo = New Calleza.my_ud()
        Me.chk_gamepad_beep = New Calleza.my_checkbox()
        Me.ud_gamepad_sensitivity = New Calleza.my_ud()
        Me.chk_gamepad_singleaxis = New Calleza.my_checkbox()
        Me.ud_gamepad_f2 = New Calleza.my_ud()
        Me.ud_gamepad_f1 = New Calleza.my_ud()
        Me.ct_gamepad_help = New Calleza.my_colortext()
        Me.chk_gamepad_enabled = New Calleza.my_checkbox()
        Me.tab_controls = New Calleza.my_Tabpage()
        Me.tab_controller_webcam = New Calleza.my_Tabpage()
        Me.chk_webcam_align = New Calleza.my_checkbox()
        Me.edt_webcam_prog = New Calleza.my_lbltext()
        Me.ct_webcam = New Calleza.my_colortext()
        Me.ud_webcam_offset_y = New Calleza.my_ud()
        Me.ud_webcam_offset_x = New Calleza.my_ud()
        Me.ud_webcam_rand_3 = New Calleza.my_ud()
        Me.ud_webcam_rand_2 = New Calleza.my_ud()
        Me.ud_webcam_rand_1 = New Calleza.my_ud()
        Me.ud_webcam_rand_0 = New Calleza.my_ud()
        Me.btn_search = New Calleza.my_button()
        Me.tab_controller_misc = New Calleza.my_Tabpage()
        Me.ud_surface_speed = New Calleza.my_ud()
        Me.chk_touchmode = New Calleza.my_checkbox()
        Me.ud_back_up_distance = New Calleza.my_ud()
        Me.btn_ok = New Calleza.my_button()
        Me.btn_toolchangepos = New Calleza.my_button()
        Me.tab_einstellungen.SuspendLayout()
        Me.tab_controller_basics.SuspendLayout()
        CType(Me.btn_controller_restore,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.btn_cnc_save,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.btn_cnc_open,System.ComponentModel.ISupportInitialize).BeginInit
        Me.TabControl3.SuspendLayout
        Me.tab_cnc_overview.SuspendLayout
        Me.tab_cnc_installation.SuspendLayout
        Me.grp_status.SuspendLayout
        CType(Me.btn_apply,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tab_controller_spindle.SuspendLayout
        Me.TabControl1.SuspendLayout
        Me.tab_spindel1.SuspendLayout
        Me.tab_spindel2.SuspendLayout
        Me.tab_controller_inputs.SuspendLayout
        CType(Me.lbl_input_status,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lbl_input_pullup,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.lbl_input_logic,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tab_controller_softlimits.SuspendLayout
        CType(Me.btn_parkpos,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tab_controller_tool_probe.SuspendLayout
        Me.tab_controller_tastblock.SuspendLayout
        Me.tab_controller_keyboard.SuspendLayout
        CType(Me.Pic_Manual_Move,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tab_controller_gamepad.SuspendLayout
        Me.tab_controller_webcam.SuspendLayout
        CType(Me.btn_search,System.ComponentModel.ISupportInitialize).BeginInit
        Me.tab_controller_misc.SuspendLayout
        CType(Me.btn_ok,System.ComponentModel.ISupportInitialize).BeginInit
        CType(Me.btn_toolchangepos,System.ComponentModel.ISupportInitialize).BeginInit
        Me.SuspendLayout
        '
        'tab_einstellungen
        '
        Me.tab_einstellungen.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_basics)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_spindle)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_inputs)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_outputs)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_softlimits)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_tool_probe)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_tastblock)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_keyboard)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_gamepad)
        Me.tab_einstellungen.Controls.Add(Me.tab_controls)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_webcam)
        Me.tab_einstellungen.Controls.Add(Me.tab_controller_misc)
        Me.tab_einstellungen.Location = New System.Drawing.Point(3, 3)
        Me.tab_einstellungen.Multiline = true
        Me.tab_einstellungen.Name = "tab_einstellungen"
        Me.tab_einstellungen.SelectedIndex = 0
        Me.tab_einstellungen.Size = New System.Drawing.Size(978, 643)
        Me.tab_einstellungen.TabIndex = 501
        Me.tab_einstellungen.TabStop = false
        '
        'tab_controller_basics
        '
        Me.tab_controller_basics._controltag = ""
        Me.tab_controller_basics._sprachtag = ""
        Me.tab_controller_basics.BackColor = System.Drawing.Color.White
        Me.tab_controller_basics.Controls.Add(Me.ud_pulselength)
        Me.tab_controller_basics.Controls.Add(Me.chk_invert_grbl_enable)
        Me.tab_controller_basics.Controls.Add(Me.btn_controller_restore)
        Me.tab_controller_basics.Controls.Add(Me.My_Label8)
        Me.tab_controller_basics.Controls.Add(Me.My_Label7)
        Me.tab_controller_basics.Controls.Add(Me.My_Label6)
        Me.tab_controller_basics.Controls.Add(Me.My_Label5)
        Me.tab_controller_basics.Controls.Add(Me.My_Label4)
        Me.tab_controller_basics.Controls.Add(Me.My_Label1)
        Me.tab_controller_basics.Controls.Add(Me.chk_invert_z)
        Me.tab_controller_basics.Controls.Add(Me.ud_inertia_x)
        Me.tab_controller_basics.Controls.Add(Me.chk_invert_y)
        Me.tab_controller_basics.Controls.Add(Me.ud_inertia_y)
        Me.tab_controller_basics.Controls.Add(Me.chk_invert_x)
        Me.tab_controller_basics.Controls.Add(Me.ud_inertia_z)
        Me.tab_controller_basics.Controls.Add(Me.ud_steps_rev_z)
        Me.tab_controller_basics.Controls.Add(Me.My_Label2)
        Me.tab_controller_basics.Controls.Add(Me.My_Label3)
        Me.tab_controller_basics.Controls.Add(Me.ud_distance_rev_y)
        Me.tab_controller_basics.Controls.Add(Me.ud_distance_rev_z)
        Me.tab_controller_basics.Controls.Add(Me.ud_steps_rev_y)
        Me.tab_controller_basics.Controls.Add(Me.btn_cnc_save)
        Me.tab_controller_basics.Controls.Add(Me.btn_cnc_open)
        Me.tab_controller_basics.Controls.Add(Me.lst_controller)
        Me.tab_controller_basics.Controls.Add(Me.TabControl3)
        Me.tab_controller_basics.Controls.Add(Me.grp_status)
        Me.tab_controller_basics.Controls.Add(Me.lst_ports)
        Me.tab_controller_basics.Controls.Add(Me.ud_steps_rev_x)
        Me.tab_controller_basics.Controls.Add(Me.ud_distance_rev_x)
        Me.tab_controller_basics.Controls.Add(Me.btn_apply)
        Me.tab_controller_basics.Controls.Add(Me.ud_acceleration_distance)
        Me.tab_controller_basics.Controls.Add(Me.ud_max_feed_x)
        Me.tab_controller_basics.Controls.Add(Me.ud_max_feed_y)
        Me.tab_controller_basics.Controls.Add(Me.ud_max_feed_z)
        Me.tab_controller_basics.Controls.Add(Me.ud_min_feed)
        Me.tab_controller_basics.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_basics.Name = "tab_controller_basics"
        Me.tab_controller_basics.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_controller_basics.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_basics.TabIndex = 0
        Me.tab_controller_basics.Text = "Grundeinstellungen"
        '
        'ud_pulselength
        '
        Me.ud_pulselength._automatik = true
        Me.ud_pulselength._controltag = "pulse length"
        Me.ud_pulselength._increase = -1.0!
        Me.ud_pulselength._max = 100.0!
        Me.ud_pulselength._min = 1.0!
        Me.ud_pulselength._sprachtag = "ud_pulselength"
        Me.ud_pulselength._standard = 2.0!
        Me.ud_pulselength._textboxgröße = 100
        Me.ud_pulselength._unit = Calleza.e_unit.microsecond
        Me.ud_pulselength._use_steps = true
        Me.ud_pulselength.BackColor = System.Drawing.Color.White
        Me.ud_pulselength.Location = New System.Drawing.Point(5, 260)
        Me.ud_pulselength.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_pulselength.Name = "ud_pulselength"
        Me.ud_pulselength.Size = New System.Drawing.Size(295, 25)
        Me.ud_pulselength.TabIndex = 3083
        '
        'chk_invert_grbl_enable
        '
        Me.chk_invert_grbl_enable._alignment = Calleza.e_align.right
        Me.chk_invert_grbl_enable._controltag = "invert grbl enable"
        Me.chk_invert_grbl_enable._sprachtag = "chk_invert_grbl_enable"
        Me.chk_invert_grbl_enable._standard = false
        Me.chk_invert_grbl_enable.BackColor = System.Drawing.Color.White
        Me.chk_invert_grbl_enable.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_invert_grbl_enable.Location = New System.Drawing.Point(5, 286)
        Me.chk_invert_grbl_enable.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_invert_grbl_enable.Name = "chk_invert_grbl_enable"
        Me.chk_invert_grbl_enable.Size = New System.Drawing.Size(295, 25)
        Me.chk_invert_grbl_enable.TabIndex = 3082
        Me.chk_invert_grbl_enable.TabStop = false
        '
        'btn_controller_restore
        '
        Me.btn_controller_restore._controltag = "restore"
        Me.btn_controller_restore._pic = ""
        Me.btn_controller_restore._rotation = 0.0R
        Me.btn_controller_restore._sprachtag = "btn_controller_restore"
        Me.btn_controller_restore._t_str = ""
        Me.btn_controller_restore.Location = New System.Drawing.Point(308, 246)
        Me.btn_controller_restore.Name = "btn_controller_restore"
        Me.btn_controller_restore.Size = New System.Drawing.Size(237, 30)
        Me.btn_controller_restore.TabIndex = 1097
        Me.btn_controller_restore.TabStop = false
        '
        'My_Label8
        '
        Me.My_Label8._sprachtag = "chk_invert"
        Me.My_Label8.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.My_Label8.Location = New System.Drawing.Point(5, 185)
        Me.My_Label8.Name = "My_Label8"
        Me.My_Label8.Size = New System.Drawing.Size(170, 25)
        Me.My_Label8.TabIndex = 1094
        Me.My_Label8.Text = "Richtung umkehren:"
        Me.My_Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label7
        '
        Me.My_Label7._sprachtag = "ud_inertia"
        Me.My_Label7.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.My_Label7.Location = New System.Drawing.Point(5, 160)
        Me.My_Label7.Name = "My_Label7"
        Me.My_Label7.Size = New System.Drawing.Size(170, 25)
        Me.My_Label7.TabIndex = 1093
        Me.My_Label7.Text = "Trägheit:"
        Me.My_Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label6
        '
        Me.My_Label6._sprachtag = "ud_max_feed"
        Me.My_Label6.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.My_Label6.Location = New System.Drawing.Point(5, 135)
        Me.My_Label6.Name = "My_Label6"
        Me.My_Label6.Size = New System.Drawing.Size(170, 25)
        Me.My_Label6.TabIndex = 1092
        Me.My_Label6.Text = "Maximalvorschub:"
        Me.My_Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label5
        '
        Me.My_Label5._sprachtag = "ud_distance_rev"
        Me.My_Label5.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.My_Label5.Location = New System.Drawing.Point(5, 110)
        Me.My_Label5.Name = "My_Label5"
        Me.My_Label5.Size = New System.Drawing.Size(170, 25)
        Me.My_Label5.TabIndex = 1091
        Me.My_Label5.Text = "Weg je Umdrehung:"
        Me.My_Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label4
        '
        Me.My_Label4._sprachtag = "ud_steps_rev"
        Me.My_Label4.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.My_Label4.Location = New System.Drawing.Point(5, 85)
        Me.My_Label4.Name = "My_Label4"
        Me.My_Label4.Size = New System.Drawing.Size(170, 25)
        Me.My_Label4.TabIndex = 1090
        Me.My_Label4.Text = "Schritte je Umdrehung:"
        Me.My_Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label1
        '
        Me.My_Label1._sprachtag = "lbl_z"
        Me.My_Label1.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.My_Label1.Location = New System.Drawing.Point(430, 60)
        Me.My_Label1.Name = "My_Label1"
        Me.My_Label1.Size = New System.Drawing.Size(120, 25)
        Me.My_Label1.TabIndex = 1073
        Me.My_Label1.Text = "Z:"
        Me.My_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk_invert_z
        '
        Me.chk_invert_z._alignment = Calleza.e_align.center
        Me.chk_invert_z._controltag = "axis invert"
        Me.chk_invert_z._sprachtag = ""
        Me.chk_invert_z._standard = false
        Me.chk_invert_z.BackColor = System.Drawing.Color.White
        Me.chk_invert_z.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_invert_z.Location = New System.Drawing.Point(430, 185)
        Me.chk_invert_z.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_invert_z.Name = "chk_invert_z"
        Me.chk_invert_z.Size = New System.Drawing.Size(120, 25)
        Me.chk_invert_z.TabIndex = 3072
        Me.chk_invert_z.TabStop = false
        '
        'ud_inertia_x
        '
        Me.ud_inertia_x._automatik = false
        Me.ud_inertia_x._controltag = ""
        Me.ud_inertia_x._increase = -1.0!
        Me.ud_inertia_x._max = 99.0!
        Me.ud_inertia_x._min = 1.0!
        Me.ud_inertia_x._sprachtag = ""
        Me.ud_inertia_x._standard = 85.0!
        Me.ud_inertia_x._textboxgröße = 100
        Me.ud_inertia_x._unit = Calleza.e_unit.prozent
        Me.ud_inertia_x._use_steps = true
        Me.ud_inertia_x.BackColor = System.Drawing.Color.White
        Me.ud_inertia_x.Location = New System.Drawing.Point(180, 160)
        Me.ud_inertia_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_inertia_x.Name = "ud_inertia_x"
        Me.ud_inertia_x.Size = New System.Drawing.Size(120, 25)
        Me.ud_inertia_x.TabIndex = 10
        '
        'chk_invert_y
        '
        Me.chk_invert_y._alignment = Calleza.e_align.center
        Me.chk_invert_y._controltag = "axis invert"
        Me.chk_invert_y._sprachtag = ""
        Me.chk_invert_y._standard = false
        Me.chk_invert_y.BackColor = System.Drawing.Color.White
        Me.chk_invert_y.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_invert_y.Location = New System.Drawing.Point(305, 185)
        Me.chk_invert_y.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_invert_y.Name = "chk_invert_y"
        Me.chk_invert_y.Size = New System.Drawing.Size(120, 25)
        Me.chk_invert_y.TabIndex = 3071
        Me.chk_invert_y.TabStop = false
        '
        'ud_inertia_y
        '
        Me.ud_inertia_y._automatik = false
        Me.ud_inertia_y._controltag = ""
        Me.ud_inertia_y._increase = -1.0!
        Me.ud_inertia_y._max = 99.0!
        Me.ud_inertia_y._min = 1.0!
        Me.ud_inertia_y._sprachtag = ""
        Me.ud_inertia_y._standard = 85.0!
        Me.ud_inertia_y._textboxgröße = 100
        Me.ud_inertia_y._unit = Calleza.e_unit.prozent
        Me.ud_inertia_y._use_steps = true
        Me.ud_inertia_y.BackColor = System.Drawing.Color.White
        Me.ud_inertia_y.Location = New System.Drawing.Point(305, 160)
        Me.ud_inertia_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_inertia_y.Name = "ud_inertia_y"
        Me.ud_inertia_y.Size = New System.Drawing.Size(120, 25)
        Me.ud_inertia_y.TabIndex = 11
        '
        'chk_invert_x
        '
        Me.chk_invert_x._alignment = Calleza.e_align.center
        Me.chk_invert_x._controltag = "axis invert"
        Me.chk_invert_x._sprachtag = ""
        Me.chk_invert_x._standard = false
        Me.chk_invert_x.BackColor = System.Drawing.Color.White
        Me.chk_invert_x.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_invert_x.Location = New System.Drawing.Point(180, 185)
        Me.chk_invert_x.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_invert_x.Name = "chk_invert_x"
        Me.chk_invert_x.Size = New System.Drawing.Size(120, 25)
        Me.chk_invert_x.TabIndex = 3070
        Me.chk_invert_x.TabStop = false
        '
        'ud_inertia_z
        '
        Me.ud_inertia_z._automatik = false
        Me.ud_inertia_z._controltag = ""
        Me.ud_inertia_z._increase = -1.0!
        Me.ud_inertia_z._max = 99.0!
        Me.ud_inertia_z._min = 1.0!
        Me.ud_inertia_z._sprachtag = ""
        Me.ud_inertia_z._standard = 85.0!
        Me.ud_inertia_z._textboxgröße = 100
        Me.ud_inertia_z._unit = Calleza.e_unit.prozent
        Me.ud_inertia_z._use_steps = true
        Me.ud_inertia_z.BackColor = System.Drawing.Color.White
        Me.ud_inertia_z.Location = New System.Drawing.Point(430, 160)
        Me.ud_inertia_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_inertia_z.Name = "ud_inertia_z"
        Me.ud_inertia_z.Size = New System.Drawing.Size(120, 25)
        Me.ud_inertia_z.TabIndex = 12
        '
        'ud_steps_rev_z
        '
        Me.ud_steps_rev_z._automatik = false
        Me.ud_steps_rev_z._controltag = "steps_rev"
        Me.ud_steps_rev_z._increase = -1.0!
        Me.ud_steps_rev_z._max = 100000.0!
        Me.ud_steps_rev_z._min = 1.0!
        Me.ud_steps_rev_z._sprachtag = ""
        Me.ud_steps_rev_z._standard = 1600.0!
        Me.ud_steps_rev_z._textboxgröße = 100
        Me.ud_steps_rev_z._unit = Calleza.e_unit.int
        Me.ud_steps_rev_z._use_steps = true
        Me.ud_steps_rev_z.BackColor = System.Drawing.Color.White
        Me.ud_steps_rev_z.Location = New System.Drawing.Point(430, 85)
        Me.ud_steps_rev_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_steps_rev_z.Name = "ud_steps_rev_z"
        Me.ud_steps_rev_z.Size = New System.Drawing.Size(120, 25)
        Me.ud_steps_rev_z.TabIndex = 3
        '
        'My_Label2
        '
        Me.My_Label2._sprachtag = "lbl_y"
        Me.My_Label2.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.My_Label2.Location = New System.Drawing.Point(305, 60)
        Me.My_Label2.Name = "My_Label2"
        Me.My_Label2.Size = New System.Drawing.Size(120, 25)
        Me.My_Label2.TabIndex = 1072
        Me.My_Label2.Text = "Y:"
        Me.My_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'My_Label3
        '
        Me.My_Label3._sprachtag = "lbl_x"
        Me.My_Label3.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.My_Label3.Location = New System.Drawing.Point(180, 60)
        Me.My_Label3.Name = "My_Label3"
        Me.My_Label3.Size = New System.Drawing.Size(120, 25)
        Me.My_Label3.TabIndex = 1071
        Me.My_Label3.Text = "X:"
        Me.My_Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ud_distance_rev_y
        '
        Me.ud_distance_rev_y._automatik = false
        Me.ud_distance_rev_y._controltag = "distance rev"
        Me.ud_distance_rev_y._increase = -1.0!
        Me.ud_distance_rev_y._max = 250.0!
        Me.ud_distance_rev_y._min = 0.1R
        Me.ud_distance_rev_y._sprachtag = ""
        Me.ud_distance_rev_y._standard = 5.0!
        Me.ud_distance_rev_y._textboxgröße = 100
        Me.ud_distance_rev_y._unit = Calleza.e_unit.length
        Me.ud_distance_rev_y._use_steps = true
        Me.ud_distance_rev_y.BackColor = System.Drawing.Color.White
        Me.ud_distance_rev_y.Location = New System.Drawing.Point(305, 110)
        Me.ud_distance_rev_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_distance_rev_y.Name = "ud_distance_rev_y"
        Me.ud_distance_rev_y.Size = New System.Drawing.Size(120, 25)
        Me.ud_distance_rev_y.TabIndex = 5
        '
        'ud_distance_rev_z
        '
        Me.ud_distance_rev_z._automatik = false
        Me.ud_distance_rev_z._controltag = "distance rev"
        Me.ud_distance_rev_z._increase = -1.0!
        Me.ud_distance_rev_z._max = 250.0!
        Me.ud_distance_rev_z._min = 0.1R
        Me.ud_distance_rev_z._sprachtag = ""
        Me.ud_distance_rev_z._standard = 5.0!
        Me.ud_distance_rev_z._textboxgröße = 100
        Me.ud_distance_rev_z._unit = Calleza.e_unit.length
        Me.ud_distance_rev_z._use_steps = true
        Me.ud_distance_rev_z.BackColor = System.Drawing.Color.White
        Me.ud_distance_rev_z.Location = New System.Drawing.Point(430, 110)
        Me.ud_distance_rev_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_distance_rev_z.Name = "ud_distance_rev_z"
        Me.ud_distance_rev_z.Size = New System.Drawing.Size(120, 25)
        Me.ud_distance_rev_z.TabIndex = 6
        '
        'ud_steps_rev_y
        '
        Me.ud_steps_rev_y._automatik = false
        Me.ud_steps_rev_y._controltag = "steps_rev"
        Me.ud_steps_rev_y._increase = -1.0!
        Me.ud_steps_rev_y._max = 100000.0!
        Me.ud_steps_rev_y._min = 1.0!
        Me.ud_steps_rev_y._sprachtag = ""
        Me.ud_steps_rev_y._standard = 1600.0!
        Me.ud_steps_rev_y._textboxgröße = 100
        Me.ud_steps_rev_y._unit = Calleza.e_unit.int
        Me.ud_steps_rev_y._use_steps = true
        Me.ud_steps_rev_y.BackColor = System.Drawing.Color.White
        Me.ud_steps_rev_y.Location = New System.Drawing.Point(305, 85)
        Me.ud_steps_rev_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_steps_rev_y.Name = "ud_steps_rev_y"
        Me.ud_steps_rev_y.Size = New System.Drawing.Size(120, 25)
        Me.ud_steps_rev_y.TabIndex = 2
        '
        'btn_cnc_save
        '
        Me.btn_cnc_save._controltag = "save"
        Me.btn_cnc_save._pic = ""
        Me.btn_cnc_save._rotation = 0.0R
        Me.btn_cnc_save._sprachtag = "btn_cnc_save"
        Me.btn_cnc_save._t_str = ""
        Me.btn_cnc_save.Location = New System.Drawing.Point(308, 316)
        Me.btn_cnc_save.Name = "btn_cnc_save"
        Me.btn_cnc_save.Size = New System.Drawing.Size(237, 30)
        Me.btn_cnc_save.TabIndex = 1064
        Me.btn_cnc_save.TabStop = false
        '
        'btn_cnc_open
        '
        Me.btn_cnc_open._controltag = "open"
        Me.btn_cnc_open._pic = ""
        Me.btn_cnc_open._rotation = 0.0R
        Me.btn_cnc_open._sprachtag = "btn_cnc_open"
        Me.btn_cnc_open._t_str = ""
        Me.btn_cnc_open.Location = New System.Drawing.Point(308, 281)
        Me.btn_cnc_open.Name = "btn_cnc_open"
        Me.btn_cnc_open.Size = New System.Drawing.Size(237, 30)
        Me.btn_cnc_open.TabIndex = 1063
        Me.btn_cnc_open.TabStop = false
        '
        'lst_controller
        '
        Me.lst_controller._controltag = "Controller"
        Me.lst_controller._sprachtag = "lst_controller"
        Me.lst_controller._textboxsize = 355
        Me.lst_controller._typ = Calleza.e_dropdown.normal
        Me.lst_controller.BackColor = System.Drawing.Color.White
        Me.lst_controller.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_controller.Location = New System.Drawing.Point(5, 5)
        Me.lst_controller.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_controller.Name = "lst_controller"
        Me.lst_controller.Size = New System.Drawing.Size(545, 21)
        Me.lst_controller.TabIndex = 3000
        Me.lst_controller.TabStop = false
        '
        'TabControl3
        '
        Me.TabControl3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.tab_cnc_overview)
        Me.TabControl3.Controls.Add(Me.tab_cnc_installation)
        Me.TabControl3.Location = New System.Drawing.Point(550, 5)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(419, 587)
        Me.TabControl3.TabIndex = 1065
        Me.TabControl3.TabStop = false
        '
        'tab_cnc_overview
        '
        Me.tab_cnc_overview._controltag = ""
        Me.tab_cnc_overview._sprachtag = ""
        Me.tab_cnc_overview.BackColor = System.Drawing.Color.White
        Me.tab_cnc_overview.Controls.Add(Me.ct_cnc_overview)
        Me.tab_cnc_overview.Location = New System.Drawing.Point(4, 24)
        Me.tab_cnc_overview.Name = "tab_cnc_overview"
        Me.tab_cnc_overview.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_cnc_overview.Size = New System.Drawing.Size(411, 559)
        Me.tab_cnc_overview.TabIndex = 0
        Me.tab_cnc_overview.Text = "Übersicht"
        Me.tab_cnc_overview.UseVisualStyleBackColor = true
        '
        'ct_cnc_overview
        '
        Me.ct_cnc_overview._controltag = ""
        Me.ct_cnc_overview._document = ""
        Me.ct_cnc_overview._has_scrollbar = true
        Me.ct_cnc_overview._sprachtag = ""
        Me.ct_cnc_overview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ct_cnc_overview.BackColor = System.Drawing.Color.White
        Me.ct_cnc_overview.Location = New System.Drawing.Point(4, 5)
        Me.ct_cnc_overview.Name = "ct_cnc_overview"
        Me.ct_cnc_overview.Size = New System.Drawing.Size(404, 548)
        Me.ct_cnc_overview.TabIndex = 1087
        Me.ct_cnc_overview.TabStop = false
        '
        'tab_cnc_installation
        '
        Me.tab_cnc_installation._controltag = ""
        Me.tab_cnc_installation._sprachtag = ""
        Me.tab_cnc_installation.BackColor = System.Drawing.Color.White
        Me.tab_cnc_installation.Controls.Add(Me.ct_cnc_installation)
        Me.tab_cnc_installation.Location = New System.Drawing.Point(4, 22)
        Me.tab_cnc_installation.Name = "tab_cnc_installation"
        Me.tab_cnc_installation.Size = New System.Drawing.Size(411, 561)
        Me.tab_cnc_installation.TabIndex = 2
        Me.tab_cnc_installation.Text = "Installation"
        Me.tab_cnc_installation.UseVisualStyleBackColor = true
        '
        'ct_cnc_installation
        '
        Me.ct_cnc_installation._controltag = ""
        Me.ct_cnc_installation._document = ""
        Me.ct_cnc_installation._has_scrollbar = true
        Me.ct_cnc_installation._sprachtag = "tab_cnc_installation_tip"
        Me.ct_cnc_installation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ct_cnc_installation.BackColor = System.Drawing.Color.White
        Me.ct_cnc_installation.Location = New System.Drawing.Point(5, 5)
        Me.ct_cnc_installation.Name = "ct_cnc_installation"
        Me.ct_cnc_installation.Size = New System.Drawing.Size(404, 550)
        Me.ct_cnc_installation.TabIndex = 1086
        Me.ct_cnc_installation.TabStop = false
        '
        'grp_status
        '
        Me.grp_status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left),System.Windows.Forms.AnchorStyles)
        Me.grp_status.Controls.Add(Me.CT_Status)
        Me.grp_status.Location = New System.Drawing.Point(3, 352)
        Me.grp_status.Name = "grp_status"
        Me.grp_status.Size = New System.Drawing.Size(542, 240)
        Me.grp_status.TabIndex = 1064
        Me.grp_status.TabStop = false
        Me.grp_status.Text = "Status der Steuerung:"
        '
        'CT_Status
        '
        Me.CT_Status._controltag = ""
        Me.CT_Status._document = ""
        Me.CT_Status._has_scrollbar = false
        Me.CT_Status._sprachtag = ""
        Me.CT_Status.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.CT_Status.BackColor = System.Drawing.Color.White
        Me.CT_Status.Location = New System.Drawing.Point(6, 20)
        Me.CT_Status.Name = "CT_Status"
        Me.CT_Status.Size = New System.Drawing.Size(529, 210)
        Me.CT_Status.TabIndex = 1062
        Me.CT_Status.TabStop = false
        '
        'lst_ports
        '
        Me.lst_ports._controltag = "ports"
        Me.lst_ports._sprachtag = "lst_ports"
        Me.lst_ports._textboxsize = 355
        Me.lst_ports._typ = Calleza.e_dropdown.ports
        Me.lst_ports.BackColor = System.Drawing.Color.White
        Me.lst_ports.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_ports.Location = New System.Drawing.Point(5, 30)
        Me.lst_ports.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_ports.Name = "lst_ports"
        Me.lst_ports.Size = New System.Drawing.Size(545, 21)
        Me.lst_ports.TabIndex = 3010
        Me.lst_ports.TabStop = false
        '
        'ud_steps_rev_x
        '
        Me.ud_steps_rev_x._automatik = false
        Me.ud_steps_rev_x._controltag = "steps_rev"
        Me.ud_steps_rev_x._increase = -1.0!
        Me.ud_steps_rev_x._max = 100000.0!
        Me.ud_steps_rev_x._min = 1.0!
        Me.ud_steps_rev_x._sprachtag = ""
        Me.ud_steps_rev_x._standard = 1600.0!
        Me.ud_steps_rev_x._textboxgröße = 100
        Me.ud_steps_rev_x._unit = Calleza.e_unit.int
        Me.ud_steps_rev_x._use_steps = true
        Me.ud_steps_rev_x.BackColor = System.Drawing.Color.White
        Me.ud_steps_rev_x.Location = New System.Drawing.Point(180, 85)
        Me.ud_steps_rev_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_steps_rev_x.Name = "ud_steps_rev_x"
        Me.ud_steps_rev_x.Size = New System.Drawing.Size(120, 25)
        Me.ud_steps_rev_x.TabIndex = 1
        '
        'ud_distance_rev_x
        '
        Me.ud_distance_rev_x._automatik = false
        Me.ud_distance_rev_x._controltag = "distance rev"
        Me.ud_distance_rev_x._increase = -1.0!
        Me.ud_distance_rev_x._max = 250.0!
        Me.ud_distance_rev_x._min = 0.1R
        Me.ud_distance_rev_x._sprachtag = ""
        Me.ud_distance_rev_x._standard = 5.0!
        Me.ud_distance_rev_x._textboxgröße = 100
        Me.ud_distance_rev_x._unit = Calleza.e_unit.length
        Me.ud_distance_rev_x._use_steps = true
        Me.ud_distance_rev_x.BackColor = System.Drawing.Color.White
        Me.ud_distance_rev_x.Location = New System.Drawing.Point(180, 110)
        Me.ud_distance_rev_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_distance_rev_x.Name = "ud_distance_rev_x"
        Me.ud_distance_rev_x.Size = New System.Drawing.Size(120, 25)
        Me.ud_distance_rev_x.TabIndex = 4
        '
        'btn_apply
        '
        Me.btn_apply._controltag = "apply"
        Me.btn_apply._pic = "img_reset"
        Me.btn_apply._rotation = 0.0R
        Me.btn_apply._sprachtag = "btn_apply"
        Me.btn_apply._t_str = ""
        Me.btn_apply.Location = New System.Drawing.Point(5, 316)
        Me.btn_apply.Name = "btn_apply"
        Me.btn_apply.Size = New System.Drawing.Size(295, 30)
        Me.btn_apply.TabIndex = 494
        Me.btn_apply.TabStop = false
        '
        'ud_acceleration_distance
        '
        Me.ud_acceleration_distance._automatik = false
        Me.ud_acceleration_distance._controltag = "acceleration distance"
        Me.ud_acceleration_distance._increase = -1.0!
        Me.ud_acceleration_distance._max = 1000.0!
        Me.ud_acceleration_distance._min = 0.1R
        Me.ud_acceleration_distance._sprachtag = "ud_acceleration_distance"
        Me.ud_acceleration_distance._standard = 5.0!
        Me.ud_acceleration_distance._textboxgröße = 100
        Me.ud_acceleration_distance._unit = Calleza.e_unit.length
        Me.ud_acceleration_distance._use_steps = true
        Me.ud_acceleration_distance.BackColor = System.Drawing.Color.White
        Me.ud_acceleration_distance.Location = New System.Drawing.Point(5, 210)
        Me.ud_acceleration_distance.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_acceleration_distance.Name = "ud_acceleration_distance"
        Me.ud_acceleration_distance.Size = New System.Drawing.Size(295, 25)
        Me.ud_acceleration_distance.TabIndex = 13
        '
        'ud_max_feed_x
        '
        Me.ud_max_feed_x._automatik = false
        Me.ud_max_feed_x._controltag = "max feed x"
        Me.ud_max_feed_x._increase = -1.0!
        Me.ud_max_feed_x._max = 1000.0!
        Me.ud_max_feed_x._min = 1.0!
        Me.ud_max_feed_x._sprachtag = ""
        Me.ud_max_feed_x._standard = 50.0!
        Me.ud_max_feed_x._textboxgröße = 100
        Me.ud_max_feed_x._unit = Calleza.e_unit.feed
        Me.ud_max_feed_x._use_steps = true
        Me.ud_max_feed_x.BackColor = System.Drawing.Color.White
        Me.ud_max_feed_x.Location = New System.Drawing.Point(180, 135)
        Me.ud_max_feed_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_max_feed_x.Name = "ud_max_feed_x"
        Me.ud_max_feed_x.Size = New System.Drawing.Size(120, 25)
        Me.ud_max_feed_x.TabIndex = 7
        '
        'ud_max_feed_y
        '
        Me.ud_max_feed_y._automatik = false
        Me.ud_max_feed_y._controltag = "max feed y"
        Me.ud_max_feed_y._increase = -1.0!
        Me.ud_max_feed_y._max = 1000.0!
        Me.ud_max_feed_y._min = 1.0!
        Me.ud_max_feed_y._sprachtag = ""
        Me.ud_max_feed_y._standard = 50.0!
        Me.ud_max_feed_y._textboxgröße = 100
        Me.ud_max_feed_y._unit = Calleza.e_unit.feed
        Me.ud_max_feed_y._use_steps = true
        Me.ud_max_feed_y.BackColor = System.Drawing.Color.White
        Me.ud_max_feed_y.Location = New System.Drawing.Point(305, 135)
        Me.ud_max_feed_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_max_feed_y.Name = "ud_max_feed_y"
        Me.ud_max_feed_y.Size = New System.Drawing.Size(120, 25)
        Me.ud_max_feed_y.TabIndex = 8
        '
        'ud_max_feed_z
        '
        Me.ud_max_feed_z._automatik = false
        Me.ud_max_feed_z._controltag = "max feed z"
        Me.ud_max_feed_z._increase = -1.0!
        Me.ud_max_feed_z._max = 1000.0!
        Me.ud_max_feed_z._min = 1.0!
        Me.ud_max_feed_z._sprachtag = ""
        Me.ud_max_feed_z._standard = 50.0!
        Me.ud_max_feed_z._textboxgröße = 100
        Me.ud_max_feed_z._unit = Calleza.e_unit.feed
        Me.ud_max_feed_z._use_steps = true
        Me.ud_max_feed_z.BackColor = System.Drawing.Color.White
        Me.ud_max_feed_z.Location = New System.Drawing.Point(430, 135)
        Me.ud_max_feed_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_max_feed_z.Name = "ud_max_feed_z"
        Me.ud_max_feed_z.Size = New System.Drawing.Size(120, 25)
        Me.ud_max_feed_z.TabIndex = 9
        '
        'ud_min_feed
        '
        Me.ud_min_feed._automatik = false
        Me.ud_min_feed._controltag = "min feed"
        Me.ud_min_feed._increase = -1.0!
        Me.ud_min_feed._max = 1000.0!
        Me.ud_min_feed._min = 0.01R
        Me.ud_min_feed._sprachtag = "ud_min_feed"
        Me.ud_min_feed._standard = 1.0!
        Me.ud_min_feed._textboxgröße = 100
        Me.ud_min_feed._unit = Calleza.e_unit.feed
        Me.ud_min_feed._use_steps = true
        Me.ud_min_feed.BackColor = System.Drawing.Color.White
        Me.ud_min_feed.Location = New System.Drawing.Point(5, 235)
        Me.ud_min_feed.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_min_feed.Name = "ud_min_feed"
        Me.ud_min_feed.Size = New System.Drawing.Size(295, 25)
        Me.ud_min_feed.TabIndex = 14
        '
        'tab_controller_spindle
        '
        Me.tab_controller_spindle._controltag = ""
        Me.tab_controller_spindle._sprachtag = ""
        Me.tab_controller_spindle.BackColor = System.Drawing.Color.White
        Me.tab_controller_spindle.Controls.Add(Me.lst_spindel_preset)
        Me.tab_controller_spindle.Controls.Add(Me.ud_pwm_min)
        Me.tab_controller_spindle.Controls.Add(Me.ud_pwm_max)
        Me.tab_controller_spindle.Controls.Add(Me.lst_pwm_prescaler)
        Me.tab_controller_spindle.Controls.Add(Me.chk_spindle_invert)
        Me.tab_controller_spindle.Controls.Add(Me.TabControl1)
        Me.tab_controller_spindle.Controls.Add(Me.ud_spindel_min)
        Me.tab_controller_spindle.Controls.Add(Me.ud_spindel_max)
        Me.tab_controller_spindle.Controls.Add(Me.ud_spindel_delay)
        Me.tab_controller_spindle.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_spindle.Name = "tab_controller_spindle"
        Me.tab_controller_spindle.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_controller_spindle.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_spindle.TabIndex = 1
        Me.tab_controller_spindle.Text = "Fräsmotor"
        '
        'lst_spindel_preset
        '
        Me.lst_spindel_preset._controltag = "Spindel preset"
        Me.lst_spindel_preset._sprachtag = "lst_spindel_preset"
        Me.lst_spindel_preset._textboxsize = 125
        Me.lst_spindel_preset._typ = Calleza.e_dropdown.normal
        Me.lst_spindel_preset.BackColor = System.Drawing.Color.White
        Me.lst_spindel_preset.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_spindel_preset.Location = New System.Drawing.Point(5, 5)
        Me.lst_spindel_preset.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_spindel_preset.Name = "lst_spindel_preset"
        Me.lst_spindel_preset.Size = New System.Drawing.Size(300, 21)
        Me.lst_spindel_preset.TabIndex = 3013
        Me.lst_spindel_preset.TabStop = false
        '
        'ud_pwm_min
        '
        Me.ud_pwm_min._automatik = false
        Me.ud_pwm_min._controltag = ""
        Me.ud_pwm_min._increase = -1.0!
        Me.ud_pwm_min._max = 99.0!
        Me.ud_pwm_min._min = 0.0!
        Me.ud_pwm_min._sprachtag = "ud_pwm_min"
        Me.ud_pwm_min._standard = 0.0!
        Me.ud_pwm_min._textboxgröße = 125
        Me.ud_pwm_min._unit = Calleza.e_unit.prozent
        Me.ud_pwm_min._use_steps = true
        Me.ud_pwm_min.BackColor = System.Drawing.Color.White
        Me.ud_pwm_min.Location = New System.Drawing.Point(5, 130)
        Me.ud_pwm_min.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_pwm_min.Name = "ud_pwm_min"
        Me.ud_pwm_min.Size = New System.Drawing.Size(300, 25)
        Me.ud_pwm_min.TabIndex = 3011
        Me.ud_pwm_min.TabStop = false
        '
        'ud_pwm_max
        '
        Me.ud_pwm_max._automatik = false
        Me.ud_pwm_max._controltag = ""
        Me.ud_pwm_max._increase = -1.0!
        Me.ud_pwm_max._max = 100.0!
        Me.ud_pwm_max._min = 1.0!
        Me.ud_pwm_max._sprachtag = "ud_pwm_max"
        Me.ud_pwm_max._standard = 100.0!
        Me.ud_pwm_max._textboxgröße = 125
        Me.ud_pwm_max._unit = Calleza.e_unit.prozent
        Me.ud_pwm_max._use_steps = true
        Me.ud_pwm_max.BackColor = System.Drawing.Color.White
        Me.ud_pwm_max.Location = New System.Drawing.Point(5, 155)
        Me.ud_pwm_max.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_pwm_max.Name = "ud_pwm_max"
        Me.ud_pwm_max.Size = New System.Drawing.Size(300, 25)
        Me.ud_pwm_max.TabIndex = 3012
        Me.ud_pwm_max.TabStop = false
        '
        'lst_pwm_prescaler
        '
        Me.lst_pwm_prescaler._controltag = "PWM Prescaler"
        Me.lst_pwm_prescaler._sprachtag = "lst_pwm_prescaler"
        Me.lst_pwm_prescaler._textboxsize = 125
        Me.lst_pwm_prescaler._typ = Calleza.e_dropdown.normal
        Me.lst_pwm_prescaler.BackColor = System.Drawing.Color.White
        Me.lst_pwm_prescaler.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_pwm_prescaler.Location = New System.Drawing.Point(5, 105)
        Me.lst_pwm_prescaler.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_pwm_prescaler.Name = "lst_pwm_prescaler"
        Me.lst_pwm_prescaler.Size = New System.Drawing.Size(300, 21)
        Me.lst_pwm_prescaler.TabIndex = 3009
        Me.lst_pwm_prescaler.TabStop = false
        '
        'chk_spindle_invert
        '
        Me.chk_spindle_invert._alignment = Calleza.e_align.right
        Me.chk_spindle_invert._controltag = ""
        Me.chk_spindle_invert._sprachtag = "chk_spindle_invert"
        Me.chk_spindle_invert._standard = false
        Me.chk_spindle_invert.BackColor = System.Drawing.Color.White
        Me.chk_spindle_invert.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_spindle_invert.Location = New System.Drawing.Point(5, 175)
        Me.chk_spindle_invert.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_spindle_invert.Name = "chk_spindle_invert"
        Me.chk_spindle_invert.Size = New System.Drawing.Size(300, 25)
        Me.chk_spindle_invert.TabIndex = 3008
        Me.chk_spindle_invert.TabStop = false
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tab_spindel1)
        Me.TabControl1.Controls.Add(Me.tab_spindel2)
        Me.TabControl1.Location = New System.Drawing.Point(313, 5)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(654, 587)
        Me.TabControl1.TabIndex = 1103
        Me.TabControl1.TabStop = false
        '
        'tab_spindel1
        '
        Me.tab_spindel1._controltag = ""
        Me.tab_spindel1._sprachtag = ""
        Me.tab_spindel1.BackColor = System.Drawing.Color.White
        Me.tab_spindel1.Controls.Add(Me.ct_spindel1)
        Me.tab_spindel1.Location = New System.Drawing.Point(4, 24)
        Me.tab_spindel1.Name = "tab_spindel1"
        Me.tab_spindel1.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_spindel1.Size = New System.Drawing.Size(646, 559)
        Me.tab_spindel1.TabIndex = 0
        Me.tab_spindel1.Text = "Übersicht"
        Me.tab_spindel1.UseVisualStyleBackColor = true
        '
        'ct_spindel1
        '
        Me.ct_spindel1._controltag = ""
        Me.ct_spindel1._document = ""
        Me.ct_spindel1._has_scrollbar = true
        Me.ct_spindel1._sprachtag = "tab_spindel1_tip"
        Me.ct_spindel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ct_spindel1.BackColor = System.Drawing.Color.White
        Me.ct_spindel1.Location = New System.Drawing.Point(4, 5)
        Me.ct_spindel1.Name = "ct_spindel1"
        Me.ct_spindel1.Size = New System.Drawing.Size(639, 548)
        Me.ct_spindel1.TabIndex = 1087
        Me.ct_spindel1.TabStop = false
        '
        'tab_spindel2
        '
        Me.tab_spindel2._controltag = ""
        Me.tab_spindel2._sprachtag = ""
        Me.tab_spindel2.BackColor = System.Drawing.Color.White
        Me.tab_spindel2.Controls.Add(Me.ct_spindel2)
        Me.tab_spindel2.Location = New System.Drawing.Point(4, 22)
        Me.tab_spindel2.Name = "tab_spindel2"
        Me.tab_spindel2.Size = New System.Drawing.Size(646, 561)
        Me.tab_spindel2.TabIndex = 2
        Me.tab_spindel2.Text = "Installation"
        Me.tab_spindel2.UseVisualStyleBackColor = true
        '
        'ct_spindel2
        '
        Me.ct_spindel2._controltag = ""
        Me.ct_spindel2._document = ""
        Me.ct_spindel2._has_scrollbar = true
        Me.ct_spindel2._sprachtag = "tab_spindel2_tip"
        Me.ct_spindel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ct_spindel2.BackColor = System.Drawing.Color.White
        Me.ct_spindel2.Location = New System.Drawing.Point(5, 5)
        Me.ct_spindel2.Name = "ct_spindel2"
        Me.ct_spindel2.Size = New System.Drawing.Size(639, 550)
        Me.ct_spindel2.TabIndex = 1086
        Me.ct_spindel2.TabStop = false
        '
        'ud_spindel_min
        '
        Me.ud_spindel_min._automatik = false
        Me.ud_spindel_min._controltag = ""
        Me.ud_spindel_min._increase = -1.0!
        Me.ud_spindel_min._max = 100000.0!
        Me.ud_spindel_min._min = 0.0!
        Me.ud_spindel_min._sprachtag = "ud_min_rpm"
        Me.ud_spindel_min._standard = 8000.0!
        Me.ud_spindel_min._textboxgröße = 125
        Me.ud_spindel_min._unit = Calleza.e_unit.rpm
        Me.ud_spindel_min._use_steps = true
        Me.ud_spindel_min.BackColor = System.Drawing.Color.White
        Me.ud_spindel_min.Location = New System.Drawing.Point(5, 30)
        Me.ud_spindel_min.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_spindel_min.Name = "ud_spindel_min"
        Me.ud_spindel_min.Size = New System.Drawing.Size(300, 25)
        Me.ud_spindel_min.TabIndex = 491
        Me.ud_spindel_min.TabStop = false
        '
        'ud_spindel_max
        '
        Me.ud_spindel_max._automatik = false
        Me.ud_spindel_max._controltag = ""
        Me.ud_spindel_max._increase = -1.0!
        Me.ud_spindel_max._max = 100000.0!
        Me.ud_spindel_max._min = 0.0!
        Me.ud_spindel_max._sprachtag = "ud_max_rpm"
        Me.ud_spindel_max._standard = 24000.0!
        Me.ud_spindel_max._textboxgröße = 125
        Me.ud_spindel_max._unit = Calleza.e_unit.rpm
        Me.ud_spindel_max._use_steps = true
        Me.ud_spindel_max.BackColor = System.Drawing.Color.White
        Me.ud_spindel_max.Location = New System.Drawing.Point(5, 55)
        Me.ud_spindel_max.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_spindel_max.Name = "ud_spindel_max"
        Me.ud_spindel_max.Size = New System.Drawing.Size(300, 25)
        Me.ud_spindel_max.TabIndex = 492
        Me.ud_spindel_max.TabStop = false
        '
        'ud_spindel_delay
        '
        Me.ud_spindel_delay._automatik = false
        Me.ud_spindel_delay._controltag = ""
        Me.ud_spindel_delay._increase = -1.0!
        Me.ud_spindel_delay._max = 20.0!
        Me.ud_spindel_delay._min = 0.0!
        Me.ud_spindel_delay._sprachtag = "ud_spindle_delay"
        Me.ud_spindel_delay._standard = 0.5!
        Me.ud_spindel_delay._textboxgröße = 125
        Me.ud_spindel_delay._unit = Calleza.e_unit.s
        Me.ud_spindel_delay._use_steps = true
        Me.ud_spindel_delay.BackColor = System.Drawing.Color.White
        Me.ud_spindel_delay.Location = New System.Drawing.Point(5, 80)
        Me.ud_spindel_delay.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_spindel_delay.Name = "ud_spindel_delay"
        Me.ud_spindel_delay.Size = New System.Drawing.Size(300, 25)
        Me.ud_spindel_delay.TabIndex = 493
        Me.ud_spindel_delay.TabStop = false
        '
        'tab_controller_inputs
        '
        Me.tab_controller_inputs._controltag = ""
        Me.tab_controller_inputs._sprachtag = "tab_controller_inputs"
        Me.tab_controller_inputs.BackColor = System.Drawing.Color.White
        Me.tab_controller_inputs.Controls.Add(Me.lbl_input_function)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_input_name)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_input_status)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_input_pullup)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_input_logic)
        Me.tab_controller_inputs.Controls.Add(Me.ct_inputs)
        Me.tab_controller_inputs.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_inputs.Name = "tab_controller_inputs"
        Me.tab_controller_inputs.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_inputs.TabIndex = 8
        Me.tab_controller_inputs.Text = "Eingänge"
        Me.tab_controller_inputs.UseVisualStyleBackColor = true
        '
        'lbl_input_function
        '
        Me.lbl_input_function._sprachtag = "lst_input_function"
        Me.lbl_input_function.Font = New System.Drawing.Font("Arial", 11.7!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_input_function.Location = New System.Drawing.Point(105, 70)
        Me.lbl_input_function.Name = "lbl_input_function"
        Me.lbl_input_function.Size = New System.Drawing.Size(100, 15)
        Me.lbl_input_function.TabIndex = 1116
        Me.lbl_input_function.Text = "Funktion"
        '
        'lbl_input_name
        '
        Me.lbl_input_name._sprachtag = "lbl_input_name"
        Me.lbl_input_name.Font = New System.Drawing.Font("Arial", 11.7!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Pixel)
        Me.lbl_input_name.Location = New System.Drawing.Point(5, 70)
        Me.lbl_input_name.Name = "lbl_input_name"
        Me.lbl_input_name.Size = New System.Drawing.Size(100, 15)
        Me.lbl_input_name.TabIndex = 1115
        Me.lbl_input_name.Text = "Name"
        '
        'lbl_input_status
        '
        Me.lbl_input_status._controltag = ""
        Me.lbl_input_status._sprachtag = "lbl_input_status"
        Me.lbl_input_status.BackColor = System.Drawing.Color.White
        Me.lbl_input_status.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_input_status.Location = New System.Drawing.Point(315, 5)
        Me.lbl_input_status.Name = "lbl_input_status"
        Me.lbl_input_status.Size = New System.Drawing.Size(21, 80)
        Me.lbl_input_status.TabIndex = 1114
        Me.lbl_input_status.TabStop = false
        Me.lbl_input_status.Text = "Aktiv:"
        '
        'lbl_input_pullup
        '
        Me.lbl_input_pullup._controltag = ""
        Me.lbl_input_pullup._sprachtag = "lbl_input_pullup"
        Me.lbl_input_pullup.BackColor = System.Drawing.Color.White
        Me.lbl_input_pullup.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_input_pullup.Location = New System.Drawing.Point(290, 5)
        Me.lbl_input_pullup.Name = "lbl_input_pullup"
        Me.lbl_input_pullup.Size = New System.Drawing.Size(21, 80)
        Me.lbl_input_pullup.TabIndex = 1112
        Me.lbl_input_pullup.TabStop = false
        Me.lbl_input_pullup.Text = "Aktiv:"
        '
        'lbl_input_logic
        '
        Me.lbl_input_logic._controltag = ""
        Me.lbl_input_logic._sprachtag = "lbl_input_logic"
        Me.lbl_input_logic.BackColor = System.Drawing.Color.White
        Me.lbl_input_logic.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_input_logic.Location = New System.Drawing.Point(265, 5)
        Me.lbl_input_logic.Name = "lbl_input_logic"
        Me.lbl_input_logic.Size = New System.Drawing.Size(21, 80)
        Me.lbl_input_logic.TabIndex = 1111
        Me.lbl_input_logic.TabStop = false
        Me.lbl_input_logic.Text = "Aktiv:"
        '
        'ct_inputs
        '
        Me.ct_inputs._controltag = ""
        Me.ct_inputs._document = ""
        Me.ct_inputs._has_scrollbar = true
        Me.ct_inputs._sprachtag = "tab_controller_inputs_tip"
        Me.ct_inputs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ct_inputs.BackColor = System.Drawing.Color.White
        Me.ct_inputs.Location = New System.Drawing.Point(342, 5)
        Me.ct_inputs.Name = "ct_inputs"
        Me.ct_inputs.Size = New System.Drawing.Size(623, 587)
        Me.ct_inputs.TabIndex = 1101
        '
        'tab_controller_outputs
        '
        Me.tab_controller_outputs._controltag = ""
        Me.tab_controller_outputs._sprachtag = "tab_controller_outputs"
        Me.tab_controller_outputs.BackColor = System.Drawing.Color.White
        Me.tab_controller_outputs.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_outputs.Name = "tab_controller_outputs"
        Me.tab_controller_outputs.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_outputs.TabIndex = 12
        Me.tab_controller_outputs.Text = "Ausgänge"
        Me.tab_controller_outputs.UseVisualStyleBackColor = true
        '
        'tab_controller_softlimits
        '
        Me.tab_controller_softlimits._controltag = ""
        Me.tab_controller_softlimits._sprachtag = ""
        Me.tab_controller_softlimits.BackColor = System.Drawing.Color.White
        Me.tab_controller_softlimits.Controls.Add(Me.btn_parkpos)
        Me.tab_controller_softlimits.Controls.Add(Me.chk_park_unterbrechung)
        Me.tab_controller_softlimits.Controls.Add(Me.chk_park_ende)
        Me.tab_controller_softlimits.Controls.Add(Me.chk_park_start)
        Me.tab_controller_softlimits.Controls.Add(Me.chk_auto_home)
        Me.tab_controller_softlimits.Controls.Add(Me.chk_schrittverlust)
        Me.tab_controller_softlimits.Controls.Add(Me.chk_ref_nullen)
        Me.tab_controller_softlimits.Controls.Add(Me.chk_park_home)
        Me.tab_controller_softlimits.Controls.Add(Me.lst_refz)
        Me.tab_controller_softlimits.Controls.Add(Me.lst_refy)
        Me.tab_controller_softlimits.Controls.Add(Me.lst_refx)
        Me.tab_controller_softlimits.Controls.Add(Me.My_colortext1)
        Me.tab_controller_softlimits.Controls.Add(Me.chk_maschine_arbeitsraumbegrenzung)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_maschine_fref2)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_maschine_fref1)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_maschine_bremsstrecke)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_maschine_begrenzung_z)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_maschine_begrenzung_y)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_maschine_begrenzung_x)
        Me.tab_controller_softlimits.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_softlimits.Name = "tab_controller_softlimits"
        Me.tab_controller_softlimits.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_softlimits.TabIndex = 10
        Me.tab_controller_softlimits.Text = "Maschinenposition"
        Me.tab_controller_softlimits.UseVisualStyleBackColor = true
        '
        'btn_parkpos
        '
        Me.btn_parkpos._controltag = "parkpos"
        Me.btn_parkpos._pic = ""
        Me.btn_parkpos._rotation = 0.0R
        Me.btn_parkpos._sprachtag = "btn_parkpos"
        Me.btn_parkpos._t_str = ""
        Me.btn_parkpos.Location = New System.Drawing.Point(7, 475)
        Me.btn_parkpos.Name = "btn_parkpos"
        Me.btn_parkpos.Size = New System.Drawing.Size(298, 30)
        Me.btn_parkpos.TabIndex = 3014
        Me.btn_parkpos.TabStop = false
        '
        'chk_park_unterbrechung
        '
        Me.chk_park_unterbrechung._alignment = Calleza.e_align.right
        Me.chk_park_unterbrechung._controltag = ""
        Me.chk_park_unterbrechung._sprachtag = "chk_park_unterbrechung"
        Me.chk_park_unterbrechung._standard = false
        Me.chk_park_unterbrechung.BackColor = System.Drawing.Color.White
        Me.chk_park_unterbrechung.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_park_unterbrechung.Location = New System.Drawing.Point(5, 445)
        Me.chk_park_unterbrechung.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_park_unterbrechung.Name = "chk_park_unterbrechung"
        Me.chk_park_unterbrechung.Size = New System.Drawing.Size(300, 25)
        Me.chk_park_unterbrechung.TabIndex = 3013
        Me.chk_park_unterbrechung.TabStop = false
        '
        'chk_park_ende
        '
        Me.chk_park_ende._alignment = Calleza.e_align.right
        Me.chk_park_ende._controltag = ""
        Me.chk_park_ende._sprachtag = "chk_park_ende"
        Me.chk_park_ende._standard = false
        Me.chk_park_ende.BackColor = System.Drawing.Color.White
        Me.chk_park_ende.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_park_ende.Location = New System.Drawing.Point(5, 420)
        Me.chk_park_ende.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_park_ende.Name = "chk_park_ende"
        Me.chk_park_ende.Size = New System.Drawing.Size(300, 25)
        Me.chk_park_ende.TabIndex = 3012
        Me.chk_park_ende.TabStop = false
        '
        'chk_park_start
        '
        Me.chk_park_start._alignment = Calleza.e_align.right
        Me.chk_park_start._controltag = ""
        Me.chk_park_start._sprachtag = "chk_park_start"
        Me.chk_park_start._standard = false
        Me.chk_park_start.BackColor = System.Drawing.Color.White
        Me.chk_park_start.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_park_start.Location = New System.Drawing.Point(5, 395)
        Me.chk_park_start.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_park_start.Name = "chk_park_start"
        Me.chk_park_start.Size = New System.Drawing.Size(300, 25)
        Me.chk_park_start.TabIndex = 3011
        Me.chk_park_start.TabStop = false
        '
        'chk_auto_home
        '
        Me.chk_auto_home._alignment = Calleza.e_align.right
        Me.chk_auto_home._controltag = ""
        Me.chk_auto_home._sprachtag = "chk_auto_home"
        Me.chk_auto_home._standard = false
        Me.chk_auto_home.BackColor = System.Drawing.Color.White
        Me.chk_auto_home.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_auto_home.Location = New System.Drawing.Point(5, 5)
        Me.chk_auto_home.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_auto_home.Name = "chk_auto_home"
        Me.chk_auto_home.Size = New System.Drawing.Size(300, 25)
        Me.chk_auto_home.TabIndex = 3010
        Me.chk_auto_home.TabStop = false
        '
        'chk_schrittverlust
        '
        Me.chk_schrittverlust._alignment = Calleza.e_align.right
        Me.chk_schrittverlust._controltag = ""
        Me.chk_schrittverlust._sprachtag = "chk_schrittverlust"
        Me.chk_schrittverlust._standard = true
        Me.chk_schrittverlust.BackColor = System.Drawing.Color.White
        Me.chk_schrittverlust.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_schrittverlust.Location = New System.Drawing.Point(5, 160)
        Me.chk_schrittverlust.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_schrittverlust.Name = "chk_schrittverlust"
        Me.chk_schrittverlust.Size = New System.Drawing.Size(300, 25)
        Me.chk_schrittverlust.TabIndex = 3009
        Me.chk_schrittverlust.TabStop = false
        '
        'chk_ref_nullen
        '
        Me.chk_ref_nullen._alignment = Calleza.e_align.right
        Me.chk_ref_nullen._controltag = ""
        Me.chk_ref_nullen._sprachtag = "chk_ref_nullen"
        Me.chk_ref_nullen._standard = true
        Me.chk_ref_nullen.BackColor = System.Drawing.Color.White
        Me.chk_ref_nullen.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_ref_nullen.Location = New System.Drawing.Point(5, 185)
        Me.chk_ref_nullen.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_ref_nullen.Name = "chk_ref_nullen"
        Me.chk_ref_nullen.Size = New System.Drawing.Size(300, 25)
        Me.chk_ref_nullen.TabIndex = 3008
        Me.chk_ref_nullen.TabStop = false
        '
        'chk_park_home
        '
        Me.chk_park_home._alignment = Calleza.e_align.right
        Me.chk_park_home._controltag = ""
        Me.chk_park_home._sprachtag = "chk_park_home"
        Me.chk_park_home._standard = false
        Me.chk_park_home.BackColor = System.Drawing.Color.White
        Me.chk_park_home.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_park_home.Location = New System.Drawing.Point(5, 370)
        Me.chk_park_home.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_park_home.Name = "chk_park_home"
        Me.chk_park_home.Size = New System.Drawing.Size(300, 25)
        Me.chk_park_home.TabIndex = 3007
        Me.chk_park_home.TabStop = false
        '
        'lst_refz
        '
        Me.lst_refz._controltag = "Ref Z"
        Me.lst_refz._sprachtag = "lst_refz"
        Me.lst_refz._textboxsize = 125
        Me.lst_refz._typ = Calleza.e_dropdown.presets
        Me.lst_refz.BackColor = System.Drawing.Color.White
        Me.lst_refz.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_refz.Location = New System.Drawing.Point(5, 85)
        Me.lst_refz.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_refz.Name = "lst_refz"
        Me.lst_refz.Size = New System.Drawing.Size(300, 21)
        Me.lst_refz.TabIndex = 3003
        Me.lst_refz.TabStop = false
        '
        'lst_refy
        '
        Me.lst_refy._controltag = "Ref Y"
        Me.lst_refy._sprachtag = "lst_refy"
        Me.lst_refy._textboxsize = 125
        Me.lst_refy._typ = Calleza.e_dropdown.presets
        Me.lst_refy.BackColor = System.Drawing.Color.White
        Me.lst_refy.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_refy.Location = New System.Drawing.Point(5, 60)
        Me.lst_refy.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_refy.Name = "lst_refy"
        Me.lst_refy.Size = New System.Drawing.Size(300, 21)
        Me.lst_refy.TabIndex = 3002
        Me.lst_refy.TabStop = false
        '
        'lst_refx
        '
        Me.lst_refx._controltag = "Ref X"
        Me.lst_refx._sprachtag = "lst_refx"
        Me.lst_refx._textboxsize = 125
        Me.lst_refx._typ = Calleza.e_dropdown.presets
        Me.lst_refx.BackColor = System.Drawing.Color.White
        Me.lst_refx.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_refx.Location = New System.Drawing.Point(5, 35)
        Me.lst_refx.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_refx.Name = "lst_refx"
        Me.lst_refx.Size = New System.Drawing.Size(300, 21)
        Me.lst_refx.TabIndex = 3001
        Me.lst_refx.TabStop = false
        '
        'My_colortext1
        '
        Me.My_colortext1._controltag = ""
        Me.My_colortext1._document = ""
        Me.My_colortext1._has_scrollbar = true
        Me.My_colortext1._sprachtag = "tab_controller_softlimits_tip"
        Me.My_colortext1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.My_colortext1.BackColor = System.Drawing.Color.White
        Me.My_colortext1.Location = New System.Drawing.Point(316, 3)
        Me.My_colortext1.Name = "My_colortext1"
        Me.My_colortext1.Size = New System.Drawing.Size(651, 587)
        Me.My_colortext1.TabIndex = 1122
        Me.My_colortext1.TabStop = false
        '
        'chk_maschine_arbeitsraumbegrenzung
        '
        Me.chk_maschine_arbeitsraumbegrenzung._alignment = Calleza.e_align.right
        Me.chk_maschine_arbeitsraumbegrenzung._controltag = ""
        Me.chk_maschine_arbeitsraumbegrenzung._sprachtag = "chk_arbeitsraum"
        Me.chk_maschine_arbeitsraumbegrenzung._standard = false
        Me.chk_maschine_arbeitsraumbegrenzung.BackColor = System.Drawing.Color.White
        Me.chk_maschine_arbeitsraumbegrenzung.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_maschine_arbeitsraumbegrenzung.Location = New System.Drawing.Point(5, 220)
        Me.chk_maschine_arbeitsraumbegrenzung.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_maschine_arbeitsraumbegrenzung.Name = "chk_maschine_arbeitsraumbegrenzung"
        Me.chk_maschine_arbeitsraumbegrenzung.Size = New System.Drawing.Size(300, 25)
        Me.chk_maschine_arbeitsraumbegrenzung.TabIndex = 1118
        Me.chk_maschine_arbeitsraumbegrenzung.TabStop = false
        '
        'ud_maschine_fref2
        '
        Me.ud_maschine_fref2._automatik = false
        Me.ud_maschine_fref2._controltag = ""
        Me.ud_maschine_fref2._increase = -1.0!
        Me.ud_maschine_fref2._max = 1000.0!
        Me.ud_maschine_fref2._min = 0.1R
        Me.ud_maschine_fref2._sprachtag = "ud_f_ref2"
        Me.ud_maschine_fref2._standard = 1.0!
        Me.ud_maschine_fref2._textboxgröße = 125
        Me.ud_maschine_fref2._unit = Calleza.e_unit.feed
        Me.ud_maschine_fref2._use_steps = true
        Me.ud_maschine_fref2.BackColor = System.Drawing.Color.White
        Me.ud_maschine_fref2.Location = New System.Drawing.Point(5, 136)
        Me.ud_maschine_fref2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_maschine_fref2.Name = "ud_maschine_fref2"
        Me.ud_maschine_fref2.Size = New System.Drawing.Size(300, 21)
        Me.ud_maschine_fref2.TabIndex = 20
        '
        'ud_maschine_fref1
        '
        Me.ud_maschine_fref1._automatik = false
        Me.ud_maschine_fref1._controltag = ""
        Me.ud_maschine_fref1._increase = -1.0!
        Me.ud_maschine_fref1._max = 1000.0!
        Me.ud_maschine_fref1._min = 0.1R
        Me.ud_maschine_fref1._sprachtag = "ud_f_ref1"
        Me.ud_maschine_fref1._standard = 500.0!
        Me.ud_maschine_fref1._textboxgröße = 125
        Me.ud_maschine_fref1._unit = Calleza.e_unit.feed
        Me.ud_maschine_fref1._use_steps = true
        Me.ud_maschine_fref1.BackColor = System.Drawing.Color.White
        Me.ud_maschine_fref1.Location = New System.Drawing.Point(5, 111)
        Me.ud_maschine_fref1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_maschine_fref1.Name = "ud_maschine_fref1"
        Me.ud_maschine_fref1.Size = New System.Drawing.Size(300, 21)
        Me.ud_maschine_fref1.TabIndex = 10
        '
        'ud_maschine_bremsstrecke
        '
        Me.ud_maschine_bremsstrecke._automatik = false
        Me.ud_maschine_bremsstrecke._controltag = ""
        Me.ud_maschine_bremsstrecke._increase = -1.0!
        Me.ud_maschine_bremsstrecke._max = 1000.0!
        Me.ud_maschine_bremsstrecke._min = 1.0!
        Me.ud_maschine_bremsstrecke._sprachtag = "ud_limit_bremsstrecke"
        Me.ud_maschine_bremsstrecke._standard = 25.0!
        Me.ud_maschine_bremsstrecke._textboxgröße = 125
        Me.ud_maschine_bremsstrecke._unit = Calleza.e_unit.length
        Me.ud_maschine_bremsstrecke._use_steps = true
        Me.ud_maschine_bremsstrecke.BackColor = System.Drawing.Color.White
        Me.ud_maschine_bremsstrecke.Location = New System.Drawing.Point(6, 325)
        Me.ud_maschine_bremsstrecke.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_maschine_bremsstrecke.Name = "ud_maschine_bremsstrecke"
        Me.ud_maschine_bremsstrecke.Size = New System.Drawing.Size(300, 21)
        Me.ud_maschine_bremsstrecke.TabIndex = 90
        '
        'ud_maschine_begrenzung_z
        '
        Me.ud_maschine_begrenzung_z._automatik = false
        Me.ud_maschine_begrenzung_z._controltag = ""
        Me.ud_maschine_begrenzung_z._increase = -1.0!
        Me.ud_maschine_begrenzung_z._max = 100000.0!
        Me.ud_maschine_begrenzung_z._min = 1.0!
        Me.ud_maschine_begrenzung_z._sprachtag = "ud_limit_z"
        Me.ud_maschine_begrenzung_z._standard = 1000.0!
        Me.ud_maschine_begrenzung_z._textboxgröße = 125
        Me.ud_maschine_begrenzung_z._unit = Calleza.e_unit.length
        Me.ud_maschine_begrenzung_z._use_steps = true
        Me.ud_maschine_begrenzung_z.BackColor = System.Drawing.Color.White
        Me.ud_maschine_begrenzung_z.Location = New System.Drawing.Point(6, 300)
        Me.ud_maschine_begrenzung_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_maschine_begrenzung_z.Name = "ud_maschine_begrenzung_z"
        Me.ud_maschine_begrenzung_z.Size = New System.Drawing.Size(300, 21)
        Me.ud_maschine_begrenzung_z.TabIndex = 80
        '
        'ud_maschine_begrenzung_y
        '
        Me.ud_maschine_begrenzung_y._automatik = false
        Me.ud_maschine_begrenzung_y._controltag = ""
        Me.ud_maschine_begrenzung_y._increase = -1.0!
        Me.ud_maschine_begrenzung_y._max = 100000.0!
        Me.ud_maschine_begrenzung_y._min = 1.0!
        Me.ud_maschine_begrenzung_y._sprachtag = "ud_limit_y"
        Me.ud_maschine_begrenzung_y._standard = 1000.0!
        Me.ud_maschine_begrenzung_y._textboxgröße = 125
        Me.ud_maschine_begrenzung_y._unit = Calleza.e_unit.length
        Me.ud_maschine_begrenzung_y._use_steps = true
        Me.ud_maschine_begrenzung_y.BackColor = System.Drawing.Color.White
        Me.ud_maschine_begrenzung_y.Location = New System.Drawing.Point(6, 275)
        Me.ud_maschine_begrenzung_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_maschine_begrenzung_y.Name = "ud_maschine_begrenzung_y"
        Me.ud_maschine_begrenzung_y.Size = New System.Drawing.Size(300, 21)
        Me.ud_maschine_begrenzung_y.TabIndex = 70
        '
        'ud_maschine_begrenzung_x
        '
        Me.ud_maschine_begrenzung_x._automatik = false
        Me.ud_maschine_begrenzung_x._controltag = ""
        Me.ud_maschine_begrenzung_x._increase = -1.0!
        Me.ud_maschine_begrenzung_x._max = 100000.0!
        Me.ud_maschine_begrenzung_x._min = 1.0!
        Me.ud_maschine_begrenzung_x._sprachtag = "ud_limit_x"
        Me.ud_maschine_begrenzung_x._standard = 1000.0!
        Me.ud_maschine_begrenzung_x._textboxgröße = 125
        Me.ud_maschine_begrenzung_x._unit = Calleza.e_unit.length
        Me.ud_maschine_begrenzung_x._use_steps = true
        Me.ud_maschine_begrenzung_x.BackColor = System.Drawing.Color.White
        Me.ud_maschine_begrenzung_x.Location = New System.Drawing.Point(6, 250)
        Me.ud_maschine_begrenzung_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_maschine_begrenzung_x.Name = "ud_maschine_begrenzung_x"
        Me.ud_maschine_begrenzung_x.Size = New System.Drawing.Size(300, 21)
        Me.ud_maschine_begrenzung_x.TabIndex = 60
        '
        'tab_controller_tool_probe
        '
        Me.tab_controller_tool_probe._controltag = ""
        Me.tab_controller_tool_probe._sprachtag = ""
        Me.tab_controller_tool_probe.BackColor = System.Drawing.Color.White
        Me.tab_controller_tool_probe.Controls.Add(Me.btn_toolchangepos)
        Me.tab_controller_tool_probe.Controls.Add(Me.ud_längensensor_fixed_Z)
        Me.tab_controller_tool_probe.Controls.Add(Me.chk_längensensor_fixed_Z)
        Me.tab_controller_tool_probe.Controls.Add(Me.chk_längensensor_fixpos)
        Me.tab_controller_tool_probe.Controls.Add(Me.My_colortext2)
        Me.tab_controller_tool_probe.Controls.Add(Me.ud_längensensor_rückfahrweg)
        Me.tab_controller_tool_probe.Controls.Add(Me.ud_längensensor_f)
        Me.tab_controller_tool_probe.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_tool_probe.Name = "tab_controller_tool_probe"
        Me.tab_controller_tool_probe.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_tool_probe.TabIndex = 9
        Me.tab_controller_tool_probe.Text = "Werkzeuglängensensor"
        Me.tab_controller_tool_probe.UseVisualStyleBackColor = true
        '
        'ud_längensensor_fixed_Z
        '
        Me.ud_längensensor_fixed_Z._automatik = false
        Me.ud_längensensor_fixed_Z._controltag = ""
        Me.ud_längensensor_fixed_Z._increase = -1.0!
        Me.ud_längensensor_fixed_Z._max = 1000.0!
        Me.ud_längensensor_fixed_Z._min = -1000.0!
        Me.ud_längensensor_fixed_Z._sprachtag = "ud_längensensor_fixed_Z"
        Me.ud_längensensor_fixed_Z._standard = 0.0!
        Me.ud_längensensor_fixed_Z._textboxgröße = 125
        Me.ud_längensensor_fixed_Z._unit = Calleza.e_unit.length
        Me.ud_längensensor_fixed_Z._use_steps = true
        Me.ud_längensensor_fixed_Z.BackColor = System.Drawing.Color.White
        Me.ud_längensensor_fixed_Z.Location = New System.Drawing.Point(5, 159)
        Me.ud_längensensor_fixed_Z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_längensensor_fixed_Z.Name = "ud_längensensor_fixed_Z"
        Me.ud_längensensor_fixed_Z.Size = New System.Drawing.Size(300, 21)
        Me.ud_längensensor_fixed_Z.TabIndex = 1129
        Me.ud_längensensor_fixed_Z.TabStop = false
        '
        'chk_längensensor_fixed_Z
        '
        Me.chk_längensensor_fixed_Z._alignment = Calleza.e_align.right
        Me.chk_längensensor_fixed_Z._controltag = ""
        Me.chk_längensensor_fixed_Z._sprachtag = "chk_längensensor_fixed_Z"
        Me.chk_längensensor_fixed_Z._standard = false
        Me.chk_längensensor_fixed_Z.BackColor = System.Drawing.Color.White
        Me.chk_längensensor_fixed_Z.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_längensensor_fixed_Z.Location = New System.Drawing.Point(6, 130)
        Me.chk_längensensor_fixed_Z.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_längensensor_fixed_Z.Name = "chk_längensensor_fixed_Z"
        Me.chk_längensensor_fixed_Z.Size = New System.Drawing.Size(300, 25)
        Me.chk_längensensor_fixed_Z.TabIndex = 1128
        Me.chk_längensensor_fixed_Z.TabStop = false
        '
        'chk_längensensor_fixpos
        '
        Me.chk_längensensor_fixpos._alignment = Calleza.e_align.right
        Me.chk_längensensor_fixpos._controltag = ""
        Me.chk_längensensor_fixpos._sprachtag = "chk_längensensor_fixpos"
        Me.chk_längensensor_fixpos._standard = false
        Me.chk_längensensor_fixpos.BackColor = System.Drawing.Color.White
        Me.chk_längensensor_fixpos.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_längensensor_fixpos.Location = New System.Drawing.Point(4, 60)
        Me.chk_längensensor_fixpos.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_längensensor_fixpos.Name = "chk_längensensor_fixpos"
        Me.chk_längensensor_fixpos.Size = New System.Drawing.Size(300, 25)
        Me.chk_längensensor_fixpos.TabIndex = 1127
        Me.chk_längensensor_fixpos.TabStop = false
        '
        'My_colortext2
        '
        Me.My_colortext2._controltag = ""
        Me.My_colortext2._document = ""
        Me.My_colortext2._has_scrollbar = true
        Me.My_colortext2._sprachtag = "tab_controller_tool_probe_tip"
        Me.My_colortext2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.My_colortext2.BackColor = System.Drawing.Color.White
        Me.My_colortext2.Location = New System.Drawing.Point(313, 3)
        Me.My_colortext2.Name = "My_colortext2"
        Me.My_colortext2.Size = New System.Drawing.Size(651, 587)
        Me.My_colortext2.TabIndex = 1123
        Me.My_colortext2.TabStop = false
        '
        'ud_längensensor_rückfahrweg
        '
        Me.ud_längensensor_rückfahrweg._automatik = false
        Me.ud_längensensor_rückfahrweg._controltag = ""
        Me.ud_längensensor_rückfahrweg._increase = -1.0!
        Me.ud_längensensor_rückfahrweg._max = 100.0!
        Me.ud_längensensor_rückfahrweg._min = 0.1R
        Me.ud_längensensor_rückfahrweg._sprachtag = "ud_probe_back_off"
        Me.ud_längensensor_rückfahrweg._standard = 1.0!
        Me.ud_längensensor_rückfahrweg._textboxgröße = 125
        Me.ud_längensensor_rückfahrweg._unit = Calleza.e_unit.length
        Me.ud_längensensor_rückfahrweg._use_steps = true
        Me.ud_längensensor_rückfahrweg.BackColor = System.Drawing.Color.White
        Me.ud_längensensor_rückfahrweg.Location = New System.Drawing.Point(5, 30)
        Me.ud_längensensor_rückfahrweg.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_längensensor_rückfahrweg.Name = "ud_längensensor_rückfahrweg"
        Me.ud_längensensor_rückfahrweg.Size = New System.Drawing.Size(300, 21)
        Me.ud_längensensor_rückfahrweg.TabIndex = 1106
        Me.ud_längensensor_rückfahrweg.TabStop = false
        '
        'ud_längensensor_f
        '
        Me.ud_längensensor_f._automatik = false
        Me.ud_längensensor_f._controltag = ""
        Me.ud_längensensor_f._increase = -1.0!
        Me.ud_längensensor_f._max = 10000.0!
        Me.ud_längensensor_f._min = 0.01R
        Me.ud_längensensor_f._sprachtag = "ud_probe_speed"
        Me.ud_längensensor_f._standard = 0.1R
        Me.ud_längensensor_f._textboxgröße = 125
        Me.ud_längensensor_f._unit = Calleza.e_unit.feed
        Me.ud_längensensor_f._use_steps = true
        Me.ud_längensensor_f.BackColor = System.Drawing.Color.White
        Me.ud_längensensor_f.Location = New System.Drawing.Point(5, 5)
        Me.ud_längensensor_f.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_längensensor_f.Name = "ud_längensensor_f"
        Me.ud_längensensor_f.Size = New System.Drawing.Size(300, 21)
        Me.ud_längensensor_f.TabIndex = 1105
        Me.ud_längensensor_f.TabStop = false
        '
        'tab_controller_tastblock
        '
        Me.tab_controller_tastblock._controltag = ""
        Me.tab_controller_tastblock._sprachtag = "tab_controller_tastblock"
        Me.tab_controller_tastblock.BackColor = System.Drawing.Color.White
        Me.tab_controller_tastblock.Controls.Add(Me.My_colortext3)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_winkelmessabstand)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_maxabstand)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_rand_z)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_rand_y)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_rand_x)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_f)
        Me.tab_controller_tastblock.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_tastblock.Name = "tab_controller_tastblock"
        Me.tab_controller_tastblock.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_tastblock.TabIndex = 11
        Me.tab_controller_tastblock.Text = "Tastblock"
        Me.tab_controller_tastblock.UseVisualStyleBackColor = true
        '
        'My_colortext3
        '
        Me.My_colortext3._controltag = ""
        Me.My_colortext3._document = ""
        Me.My_colortext3._has_scrollbar = true
        Me.My_colortext3._sprachtag = "tab_controller_tastblock_tip"
        Me.My_colortext3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.My_colortext3.BackColor = System.Drawing.Color.White
        Me.My_colortext3.Location = New System.Drawing.Point(314, 3)
        Me.My_colortext3.Name = "My_colortext3"
        Me.My_colortext3.Size = New System.Drawing.Size(651, 587)
        Me.My_colortext3.TabIndex = 1124
        Me.My_colortext3.TabStop = false
        '
        'ud_tastblock_winkelmessabstand
        '
        Me.ud_tastblock_winkelmessabstand._automatik = false
        Me.ud_tastblock_winkelmessabstand._controltag = ""
        Me.ud_tastblock_winkelmessabstand._increase = -1.0!
        Me.ud_tastblock_winkelmessabstand._max = 1000.0!
        Me.ud_tastblock_winkelmessabstand._min = 0.1R
        Me.ud_tastblock_winkelmessabstand._sprachtag = "ud_tastblock_winkelmessabstand"
        Me.ud_tastblock_winkelmessabstand._standard = 50.0!
        Me.ud_tastblock_winkelmessabstand._textboxgröße = 125
        Me.ud_tastblock_winkelmessabstand._unit = Calleza.e_unit.length
        Me.ud_tastblock_winkelmessabstand._use_steps = true
        Me.ud_tastblock_winkelmessabstand.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_winkelmessabstand.Location = New System.Drawing.Point(5, 55)
        Me.ud_tastblock_winkelmessabstand.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_winkelmessabstand.Name = "ud_tastblock_winkelmessabstand"
        Me.ud_tastblock_winkelmessabstand.Size = New System.Drawing.Size(300, 21)
        Me.ud_tastblock_winkelmessabstand.TabIndex = 1113
        Me.ud_tastblock_winkelmessabstand.TabStop = false
        '
        'ud_tastblock_maxabstand
        '
        Me.ud_tastblock_maxabstand._automatik = false
        Me.ud_tastblock_maxabstand._controltag = ""
        Me.ud_tastblock_maxabstand._increase = -1.0!
        Me.ud_tastblock_maxabstand._max = 1000.0!
        Me.ud_tastblock_maxabstand._min = 0.1R
        Me.ud_tastblock_maxabstand._sprachtag = "ud_tastblock_rand"
        Me.ud_tastblock_maxabstand._standard = 25.0!
        Me.ud_tastblock_maxabstand._textboxgröße = 125
        Me.ud_tastblock_maxabstand._unit = Calleza.e_unit.length
        Me.ud_tastblock_maxabstand._use_steps = true
        Me.ud_tastblock_maxabstand.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_maxabstand.Location = New System.Drawing.Point(5, 30)
        Me.ud_tastblock_maxabstand.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_maxabstand.Name = "ud_tastblock_maxabstand"
        Me.ud_tastblock_maxabstand.Size = New System.Drawing.Size(300, 21)
        Me.ud_tastblock_maxabstand.TabIndex = 1111
        Me.ud_tastblock_maxabstand.TabStop = false
        '
        'ud_tastblock_rand_z
        '
        Me.ud_tastblock_rand_z._automatik = false
        Me.ud_tastblock_rand_z._controltag = ""
        Me.ud_tastblock_rand_z._increase = -1.0!
        Me.ud_tastblock_rand_z._max = 100.0!
        Me.ud_tastblock_rand_z._min = 0.0!
        Me.ud_tastblock_rand_z._sprachtag = "ud_tastblock_z"
        Me.ud_tastblock_rand_z._standard = 10.0!
        Me.ud_tastblock_rand_z._textboxgröße = 125
        Me.ud_tastblock_rand_z._unit = Calleza.e_unit.length
        Me.ud_tastblock_rand_z._use_steps = true
        Me.ud_tastblock_rand_z.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_rand_z.Location = New System.Drawing.Point(5, 130)
        Me.ud_tastblock_rand_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_rand_z.Name = "ud_tastblock_rand_z"
        Me.ud_tastblock_rand_z.Size = New System.Drawing.Size(300, 21)
        Me.ud_tastblock_rand_z.TabIndex = 1110
        Me.ud_tastblock_rand_z.TabStop = false
        '
        'ud_tastblock_rand_y
        '
        Me.ud_tastblock_rand_y._automatik = false
        Me.ud_tastblock_rand_y._controltag = ""
        Me.ud_tastblock_rand_y._increase = -1.0!
        Me.ud_tastblock_rand_y._max = 100.0!
        Me.ud_tastblock_rand_y._min = 0.0!
        Me.ud_tastblock_rand_y._sprachtag = "ud_tastblock_y"
        Me.ud_tastblock_rand_y._standard = 5.0!
        Me.ud_tastblock_rand_y._textboxgröße = 125
        Me.ud_tastblock_rand_y._unit = Calleza.e_unit.length
        Me.ud_tastblock_rand_y._use_steps = true
        Me.ud_tastblock_rand_y.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_rand_y.Location = New System.Drawing.Point(5, 105)
        Me.ud_tastblock_rand_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_rand_y.Name = "ud_tastblock_rand_y"
        Me.ud_tastblock_rand_y.Size = New System.Drawing.Size(300, 21)
        Me.ud_tastblock_rand_y.TabIndex = 1109
        Me.ud_tastblock_rand_y.TabStop = false
        '
        'ud_tastblock_rand_x
        '
        Me.ud_tastblock_rand_x._automatik = false
        Me.ud_tastblock_rand_x._controltag = ""
        Me.ud_tastblock_rand_x._increase = -1.0!
        Me.ud_tastblock_rand_x._max = 100.0!
        Me.ud_tastblock_rand_x._min = 0.0!
        Me.ud_tastblock_rand_x._sprachtag = "ud_tastblock_x"
        Me.ud_tastblock_rand_x._standard = 5.0!
        Me.ud_tastblock_rand_x._textboxgröße = 125
        Me.ud_tastblock_rand_x._unit = Calleza.e_unit.length
        Me.ud_tastblock_rand_x._use_steps = true
        Me.ud_tastblock_rand_x.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_rand_x.Location = New System.Drawing.Point(5, 80)
        Me.ud_tastblock_rand_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_rand_x.Name = "ud_tastblock_rand_x"
        Me.ud_tastblock_rand_x.Size = New System.Drawing.Size(300, 21)
        Me.ud_tastblock_rand_x.TabIndex = 1108
        Me.ud_tastblock_rand_x.TabStop = false
        '
        'ud_tastblock_f
        '
        Me.ud_tastblock_f._automatik = false
        Me.ud_tastblock_f._controltag = ""
        Me.ud_tastblock_f._increase = -1.0!
        Me.ud_tastblock_f._max = 10000.0!
        Me.ud_tastblock_f._min = 0.01R
        Me.ud_tastblock_f._sprachtag = "ud_tastblock_speed"
        Me.ud_tastblock_f._standard = 5.0!
        Me.ud_tastblock_f._textboxgröße = 125
        Me.ud_tastblock_f._unit = Calleza.e_unit.feed
        Me.ud_tastblock_f._use_steps = true
        Me.ud_tastblock_f.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_f.Location = New System.Drawing.Point(5, 5)
        Me.ud_tastblock_f.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_f.Name = "ud_tastblock_f"
        Me.ud_tastblock_f.Size = New System.Drawing.Size(300, 21)
        Me.ud_tastblock_f.TabIndex = 1106
        Me.ud_tastblock_f.TabStop = false
        '
        'tab_controller_keyboard
        '
        Me.tab_controller_keyboard._controltag = ""
        Me.tab_controller_keyboard._sprachtag = ""
        Me.tab_controller_keyboard.BackColor = System.Drawing.Color.White
        Me.tab_controller_keyboard.Controls.Add(Me.chk_keyboard)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_no_key_pressed)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_keyboard_speed_5)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_keyboard_speed_4)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_keyboard_speed_3)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_19)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_18)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_17)
        Me.tab_controller_keyboard.Controls.Add(Me.ud_speed_4)
        Me.tab_controller_keyboard.Controls.Add(Me.ud_speed_1)
        Me.tab_controller_keyboard.Controls.Add(Me.ud_speed_5)
        Me.tab_controller_keyboard.Controls.Add(Me.ud_speed_3)
        Me.tab_controller_keyboard.Controls.Add(Me.ud_speed_2)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_16)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_15)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_keyboard_speed_2)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_keyboard_speed)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_feed)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_key)
        Me.tab_controller_keyboard.Controls.Add(Me.lbl_speed_level_step)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_13)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_12)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_11)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_10)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_14)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_01)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_02)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_09)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_03)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_08)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_04)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_05)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_00)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_06)
        Me.tab_controller_keyboard.Controls.Add(Me.edt_key_07)
        Me.tab_controller_keyboard.Controls.Add(Me.Pic_Manual_Move)
        Me.tab_controller_keyboard.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_keyboard.Name = "tab_controller_keyboard"
        Me.tab_controller_keyboard.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_keyboard.TabIndex = 2
        Me.tab_controller_keyboard.Text = "Tastatur"
        '
        'chk_keyboard
        '
        Me.chk_keyboard._alignment = Calleza.e_align.right
        Me.chk_keyboard._controltag = ""
        Me.chk_keyboard._sprachtag = "chk_keyboard"
        Me.chk_keyboard._standard = false
        Me.chk_keyboard.BackColor = System.Drawing.Color.White
        Me.chk_keyboard.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_keyboard.Location = New System.Drawing.Point(5, 5)
        Me.chk_keyboard.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_keyboard.Name = "chk_keyboard"
        Me.chk_keyboard.Size = New System.Drawing.Size(410, 25)
        Me.chk_keyboard.TabIndex = 1123
        Me.chk_keyboard.TabStop = false
        '
        'lbl_no_key_pressed
        '
        Me.lbl_no_key_pressed._sprachtag = "lbl_no_key_pressed"
        Me.lbl_no_key_pressed.BackColor = System.Drawing.Color.White
        Me.lbl_no_key_pressed.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_no_key_pressed.Location = New System.Drawing.Point(746, 85)
        Me.lbl_no_key_pressed.Name = "lbl_no_key_pressed"
        Me.lbl_no_key_pressed.Size = New System.Drawing.Size(80, 25)
        Me.lbl_no_key_pressed.TabIndex = 1121
        Me.lbl_no_key_pressed.Text = "Keine"
        Me.lbl_no_key_pressed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_keyboard_speed_5
        '
        Me.lbl_keyboard_speed_5._sprachtag = "lbl_keyboard_speed;5"
        Me.lbl_keyboard_speed_5.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed_5.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_keyboard_speed_5.Location = New System.Drawing.Point(430, 185)
        Me.lbl_keyboard_speed_5.Name = "lbl_keyboard_speed_5"
        Me.lbl_keyboard_speed_5.Size = New System.Drawing.Size(311, 25)
        Me.lbl_keyboard_speed_5.TabIndex = 1120
        Me.lbl_keyboard_speed_5.Text = "Geschwindigkeit 5:"
        Me.lbl_keyboard_speed_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_keyboard_speed_4
        '
        Me.lbl_keyboard_speed_4._sprachtag = "lbl_keyboard_speed;4"
        Me.lbl_keyboard_speed_4.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed_4.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_keyboard_speed_4.Location = New System.Drawing.Point(430, 160)
        Me.lbl_keyboard_speed_4.Name = "lbl_keyboard_speed_4"
        Me.lbl_keyboard_speed_4.Size = New System.Drawing.Size(311, 25)
        Me.lbl_keyboard_speed_4.TabIndex = 1119
        Me.lbl_keyboard_speed_4.Text = "Geschwindigkeit 4:"
        Me.lbl_keyboard_speed_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_keyboard_speed_3
        '
        Me.lbl_keyboard_speed_3._sprachtag = "lbl_keyboard_speed;3"
        Me.lbl_keyboard_speed_3.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed_3.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_keyboard_speed_3.Location = New System.Drawing.Point(430, 135)
        Me.lbl_keyboard_speed_3.Name = "lbl_keyboard_speed_3"
        Me.lbl_keyboard_speed_3.Size = New System.Drawing.Size(311, 25)
        Me.lbl_keyboard_speed_3.TabIndex = 1118
        Me.lbl_keyboard_speed_3.Text = "Geschwindigkeit 3:"
        Me.lbl_keyboard_speed_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edt_key_19
        '
        Me.edt_key_19._controltag = "19"
        Me.edt_key_19._sprachtag = "edt_dir_key"
        Me.edt_key_19.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_19.Location = New System.Drawing.Point(746, 185)
        Me.edt_key_19.Name = "edt_key_19"
        Me.edt_key_19.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_19.TabIndex = 1117
        Me.edt_key_19.TabStop = false
        Me.edt_key_19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_18
        '
        Me.edt_key_18._controltag = "18"
        Me.edt_key_18._sprachtag = "edt_dir_key"
        Me.edt_key_18.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_18.Location = New System.Drawing.Point(746, 160)
        Me.edt_key_18.Name = "edt_key_18"
        Me.edt_key_18.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_18.TabIndex = 1116
        Me.edt_key_18.TabStop = false
        Me.edt_key_18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_17
        '
        Me.edt_key_17._controltag = "17"
        Me.edt_key_17._sprachtag = "edt_dir_key"
        Me.edt_key_17.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_17.Location = New System.Drawing.Point(746, 135)
        Me.edt_key_17.Name = "edt_key_17"
        Me.edt_key_17.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_17.TabIndex = 1115
        Me.edt_key_17.TabStop = false
        Me.edt_key_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ud_speed_4
        '
        Me.ud_speed_4._automatik = false
        Me.ud_speed_4._controltag = ""
        Me.ud_speed_4._increase = -1.0!
        Me.ud_speed_4._max = 100.0!
        Me.ud_speed_4._min = 0.1R
        Me.ud_speed_4._sprachtag = ""
        Me.ud_speed_4._standard = 50.0!
        Me.ud_speed_4._textboxgröße = 100
        Me.ud_speed_4._unit = Calleza.e_unit.prozent
        Me.ud_speed_4._use_steps = true
        Me.ud_speed_4.BackColor = System.Drawing.Color.White
        Me.ud_speed_4.Location = New System.Drawing.Point(831, 160)
        Me.ud_speed_4.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_4.Name = "ud_speed_4"
        Me.ud_speed_4.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_4.TabIndex = 1113
        '
        'ud_speed_1
        '
        Me.ud_speed_1._automatik = false
        Me.ud_speed_1._controltag = ""
        Me.ud_speed_1._increase = -1.0!
        Me.ud_speed_1._max = 100.0!
        Me.ud_speed_1._min = 0.1R
        Me.ud_speed_1._sprachtag = ""
        Me.ud_speed_1._standard = 0.0!
        Me.ud_speed_1._textboxgröße = 100
        Me.ud_speed_1._unit = Calleza.e_unit.prozent
        Me.ud_speed_1._use_steps = true
        Me.ud_speed_1.BackColor = System.Drawing.Color.White
        Me.ud_speed_1.Location = New System.Drawing.Point(831, 85)
        Me.ud_speed_1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_1.Name = "ud_speed_1"
        Me.ud_speed_1.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_1.TabIndex = 1112
        '
        'ud_speed_5
        '
        Me.ud_speed_5._automatik = false
        Me.ud_speed_5._controltag = ""
        Me.ud_speed_5._increase = -1.0!
        Me.ud_speed_5._max = 100.0!
        Me.ud_speed_5._min = 0.1R
        Me.ud_speed_5._sprachtag = ""
        Me.ud_speed_5._standard = 100.0!
        Me.ud_speed_5._textboxgröße = 100
        Me.ud_speed_5._unit = Calleza.e_unit.prozent
        Me.ud_speed_5._use_steps = true
        Me.ud_speed_5.BackColor = System.Drawing.Color.White
        Me.ud_speed_5.Location = New System.Drawing.Point(831, 185)
        Me.ud_speed_5.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_5.Name = "ud_speed_5"
        Me.ud_speed_5.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_5.TabIndex = 1111
        '
        'ud_speed_3
        '
        Me.ud_speed_3._automatik = false
        Me.ud_speed_3._controltag = ""
        Me.ud_speed_3._increase = -1.0!
        Me.ud_speed_3._max = 100.0!
        Me.ud_speed_3._min = 0.1R
        Me.ud_speed_3._sprachtag = ""
        Me.ud_speed_3._standard = 2.0!
        Me.ud_speed_3._textboxgröße = 100
        Me.ud_speed_3._unit = Calleza.e_unit.prozent
        Me.ud_speed_3._use_steps = true
        Me.ud_speed_3.BackColor = System.Drawing.Color.White
        Me.ud_speed_3.Location = New System.Drawing.Point(831, 135)
        Me.ud_speed_3.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_3.Name = "ud_speed_3"
        Me.ud_speed_3.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_3.TabIndex = 1110
        '
        'ud_speed_2
        '
        Me.ud_speed_2._automatik = false
        Me.ud_speed_2._controltag = ""
        Me.ud_speed_2._increase = -1.0!
        Me.ud_speed_2._max = 100.0!
        Me.ud_speed_2._min = 0.1R
        Me.ud_speed_2._sprachtag = ""
        Me.ud_speed_2._standard = 1.0!
        Me.ud_speed_2._textboxgröße = 100
        Me.ud_speed_2._unit = Calleza.e_unit.prozent
        Me.ud_speed_2._use_steps = true
        Me.ud_speed_2.BackColor = System.Drawing.Color.White
        Me.ud_speed_2.Location = New System.Drawing.Point(831, 110)
        Me.ud_speed_2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_2.Name = "ud_speed_2"
        Me.ud_speed_2.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_2.TabIndex = 1109
        '
        'edt_key_16
        '
        Me.edt_key_16._controltag = "16"
        Me.edt_key_16._sprachtag = "edt_dir_key"
        Me.edt_key_16.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_16.Location = New System.Drawing.Point(746, 110)
        Me.edt_key_16.Name = "edt_key_16"
        Me.edt_key_16.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_16.TabIndex = 1107
        Me.edt_key_16.TabStop = false
        Me.edt_key_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_15
        '
        Me.edt_key_15._controltag = "15"
        Me.edt_key_15._sprachtag = "edt_dir_key"
        Me.edt_key_15.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_15.Location = New System.Drawing.Point(746, 60)
        Me.edt_key_15.Name = "edt_key_15"
        Me.edt_key_15.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_15.TabIndex = 1106
        Me.edt_key_15.TabStop = false
        Me.edt_key_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_keyboard_speed_2
        '
        Me.lbl_keyboard_speed_2._sprachtag = "lbl_keyboard_speed;2"
        Me.lbl_keyboard_speed_2.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed_2.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_keyboard_speed_2.Location = New System.Drawing.Point(430, 110)
        Me.lbl_keyboard_speed_2.Name = "lbl_keyboard_speed_2"
        Me.lbl_keyboard_speed_2.Size = New System.Drawing.Size(311, 25)
        Me.lbl_keyboard_speed_2.TabIndex = 1105
        Me.lbl_keyboard_speed_2.Text = "Geschwindigkeit 2:"
        Me.lbl_keyboard_speed_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_keyboard_speed
        '
        Me.lbl_keyboard_speed._sprachtag = "lbl_keyboard_speed;1"
        Me.lbl_keyboard_speed.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_keyboard_speed.Location = New System.Drawing.Point(430, 85)
        Me.lbl_keyboard_speed.Name = "lbl_keyboard_speed"
        Me.lbl_keyboard_speed.Size = New System.Drawing.Size(311, 25)
        Me.lbl_keyboard_speed.TabIndex = 1104
        Me.lbl_keyboard_speed.Text = "Geschwindigkeit 1:"
        Me.lbl_keyboard_speed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_feed
        '
        Me.lbl_feed._sprachtag = "lbl_feed"
        Me.lbl_feed.BackColor = System.Drawing.Color.White
        Me.lbl_feed.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_feed.Location = New System.Drawing.Point(831, 30)
        Me.lbl_feed.Name = "lbl_feed"
        Me.lbl_feed.Size = New System.Drawing.Size(120, 25)
        Me.lbl_feed.TabIndex = 1103
        Me.lbl_feed.Text = "Geschwindigkeit:"
        Me.lbl_feed.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_key
        '
        Me.lbl_key._sprachtag = "lbl_key"
        Me.lbl_key.BackColor = System.Drawing.Color.White
        Me.lbl_key.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_key.Location = New System.Drawing.Point(746, 30)
        Me.lbl_key.Name = "lbl_key"
        Me.lbl_key.Size = New System.Drawing.Size(80, 25)
        Me.lbl_key.TabIndex = 1102
        Me.lbl_key.Text = "Taste:"
        Me.lbl_key.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_speed_level_step
        '
        Me.lbl_speed_level_step._sprachtag = "lbl_speed_level_step"
        Me.lbl_speed_level_step.BackColor = System.Drawing.Color.White
        Me.lbl_speed_level_step.Font = New System.Drawing.Font("Arial", 9!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic),System.Drawing.FontStyle))
        Me.lbl_speed_level_step.Location = New System.Drawing.Point(430, 60)
        Me.lbl_speed_level_step.Name = "lbl_speed_level_step"
        Me.lbl_speed_level_step.Size = New System.Drawing.Size(311, 25)
        Me.lbl_speed_level_step.TabIndex = 1101
        Me.lbl_speed_level_step.Text = "Schrittweise:"
        Me.lbl_speed_level_step.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edt_key_13
        '
        Me.edt_key_13._controltag = "13"
        Me.edt_key_13._sprachtag = "edt_spindleoverride_down"
        Me.edt_key_13._textboxgröße = 80
        Me.edt_key_13.BackColor = System.Drawing.Color.White
        Me.edt_key_13.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.edt_key_13.Location = New System.Drawing.Point(446, 287)
        Me.edt_key_13.Name = "edt_key_13"
        Me.edt_key_13.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_13.TabIndex = 1100
        Me.edt_key_13.TabStop = false
        '
        'edt_key_12
        '
        Me.edt_key_12._controltag = "12"
        Me.edt_key_12._sprachtag = "edt_spindleoverride_up"
        Me.edt_key_12._textboxgröße = 80
        Me.edt_key_12.BackColor = System.Drawing.Color.White
        Me.edt_key_12.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.edt_key_12.Location = New System.Drawing.Point(446, 262)
        Me.edt_key_12.Name = "edt_key_12"
        Me.edt_key_12.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_12.TabIndex = 1099
        Me.edt_key_12.TabStop = false
        '
        'edt_key_11
        '
        Me.edt_key_11._controltag = "11"
        Me.edt_key_11._sprachtag = "edt_feedoverride_down"
        Me.edt_key_11._textboxgröße = 80
        Me.edt_key_11.BackColor = System.Drawing.Color.White
        Me.edt_key_11.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.edt_key_11.Location = New System.Drawing.Point(446, 237)
        Me.edt_key_11.Name = "edt_key_11"
        Me.edt_key_11.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_11.TabIndex = 1098
        Me.edt_key_11.TabStop = false
        '
        'edt_key_10
        '
        Me.edt_key_10._controltag = "10"
        Me.edt_key_10._sprachtag = "edt_feedoverride_up"
        Me.edt_key_10._textboxgröße = 80
        Me.edt_key_10.BackColor = System.Drawing.Color.White
        Me.edt_key_10.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.edt_key_10.Location = New System.Drawing.Point(446, 212)
        Me.edt_key_10.Name = "edt_key_10"
        Me.edt_key_10.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_10.TabIndex = 1097
        Me.edt_key_10.TabStop = false
        '
        'edt_key_14
        '
        Me.edt_key_14._controltag = "14"
        Me.edt_key_14._sprachtag = "edt_hotkey"
        Me.edt_key_14._textboxgröße = 80
        Me.edt_key_14.BackColor = System.Drawing.Color.White
        Me.edt_key_14.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.edt_key_14.Location = New System.Drawing.Point(446, 312)
        Me.edt_key_14.Name = "edt_key_14"
        Me.edt_key_14.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_14.TabIndex = 1096
        Me.edt_key_14.TabStop = false
        '
        'edt_key_01
        '
        Me.edt_key_01._controltag = "1"
        Me.edt_key_01._sprachtag = "edt_dir_key"
        Me.edt_key_01.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_01.Location = New System.Drawing.Point(250, 65)
        Me.edt_key_01.Name = "edt_key_01"
        Me.edt_key_01.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_01.TabIndex = 1075
        Me.edt_key_01.TabStop = false
        Me.edt_key_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_02
        '
        Me.edt_key_02._controltag = "2"
        Me.edt_key_02._sprachtag = "edt_dir_key"
        Me.edt_key_02.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_02.Location = New System.Drawing.Point(335, 165)
        Me.edt_key_02.Name = "edt_key_02"
        Me.edt_key_02.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_02.TabIndex = 1068
        Me.edt_key_02.TabStop = false
        Me.edt_key_02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_09
        '
        Me.edt_key_09._controltag = "9"
        Me.edt_key_09._sprachtag = "edt_dir_key"
        Me.edt_key_09.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_09.Location = New System.Drawing.Point(310, 300)
        Me.edt_key_09.Name = "edt_key_09"
        Me.edt_key_09.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_09.TabIndex = 1077
        Me.edt_key_09.TabStop = false
        Me.edt_key_09.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_03
        '
        Me.edt_key_03._controltag = "3"
        Me.edt_key_03._sprachtag = "edt_dir_key"
        Me.edt_key_03.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_03.Location = New System.Drawing.Point(250, 265)
        Me.edt_key_03.Name = "edt_key_03"
        Me.edt_key_03.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_03.TabIndex = 1069
        Me.edt_key_03.TabStop = false
        Me.edt_key_03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_08
        '
        Me.edt_key_08._controltag = "8"
        Me.edt_key_08._sprachtag = "edt_dir_key"
        Me.edt_key_08.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_08.Location = New System.Drawing.Point(310, 30)
        Me.edt_key_08.Name = "edt_key_08"
        Me.edt_key_08.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_08.TabIndex = 1076
        Me.edt_key_08.TabStop = false
        Me.edt_key_08.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_04
        '
        Me.edt_key_04._controltag = "4"
        Me.edt_key_04._sprachtag = "edt_dir_key"
        Me.edt_key_04.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_04.Location = New System.Drawing.Point(175, 300)
        Me.edt_key_04.Name = "edt_key_04"
        Me.edt_key_04.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_04.TabIndex = 1070
        Me.edt_key_04.TabStop = false
        Me.edt_key_04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_05
        '
        Me.edt_key_05._controltag = "5"
        Me.edt_key_05._sprachtag = "edt_dir_key"
        Me.edt_key_05.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_05.Location = New System.Drawing.Point(100, 265)
        Me.edt_key_05.Name = "edt_key_05"
        Me.edt_key_05.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_05.TabIndex = 1071
        Me.edt_key_05.TabStop = false
        Me.edt_key_05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_00
        '
        Me.edt_key_00._controltag = "0"
        Me.edt_key_00._sprachtag = "edt_dir_key"
        Me.edt_key_00.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_00.Location = New System.Drawing.Point(175, 30)
        Me.edt_key_00.Name = "edt_key_00"
        Me.edt_key_00.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_00.TabIndex = 1074
        Me.edt_key_00.TabStop = false
        Me.edt_key_00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_06
        '
        Me.edt_key_06._controltag = "6"
        Me.edt_key_06._sprachtag = "edt_dir_key"
        Me.edt_key_06.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_06.Location = New System.Drawing.Point(10, 165)
        Me.edt_key_06.Name = "edt_key_06"
        Me.edt_key_06.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_06.TabIndex = 1072
        Me.edt_key_06.TabStop = false
        Me.edt_key_06.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_07
        '
        Me.edt_key_07._controltag = "7"
        Me.edt_key_07._sprachtag = "edt_dir_key"
        Me.edt_key_07.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold)
        Me.edt_key_07.Location = New System.Drawing.Point(100, 65)
        Me.edt_key_07.Name = "edt_key_07"
        Me.edt_key_07.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_07.TabIndex = 1073
        Me.edt_key_07.TabStop = false
        Me.edt_key_07.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Pic_Manual_Move
        '
        Me.Pic_Manual_Move.Location = New System.Drawing.Point(90, 52)
        Me.Pic_Manual_Move.Name = "Pic_Manual_Move"
        Me.Pic_Manual_Move.Size = New System.Drawing.Size(290, 245)
        Me.Pic_Manual_Move.TabIndex = 1122
        Me.Pic_Manual_Move.TabStop = false
        '
        'tab_controller_gamepad
        '
        Me.tab_controller_gamepad._controltag = ""
        Me.tab_controller_gamepad._sprachtag = ""
        Me.tab_controller_gamepad.BackColor = System.Drawing.Color.White
        Me.tab_controller_gamepad.Controls.Add(Me.ud_gamepad_expo)
        Me.tab_controller_gamepad.Controls.Add(Me.chk_gamepad_beep)
        Me.tab_controller_gamepad.Controls.Add(Me.ud_gamepad_sensitivity)
        Me.tab_controller_gamepad.Controls.Add(Me.chk_gamepad_singleaxis)
        Me.tab_controller_gamepad.Controls.Add(Me.ud_gamepad_f2)
        Me.tab_controller_gamepad.Controls.Add(Me.ud_gamepad_f1)
        Me.tab_controller_gamepad.Controls.Add(Me.ct_gamepad_help)
        Me.tab_controller_gamepad.Controls.Add(Me.chk_gamepad_enabled)
        Me.tab_controller_gamepad.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_gamepad.Name = "tab_controller_gamepad"
        Me.tab_controller_gamepad.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_gamepad.TabIndex = 5
        Me.tab_controller_gamepad.Text = "Gamepad"
        '
        'ud_gamepad_expo
        '
        Me.ud_gamepad_expo._automatik = false
        Me.ud_gamepad_expo._controltag = ""
        Me.ud_gamepad_expo._increase = -1.0!
        Me.ud_gamepad_expo._max = 100.0!
        Me.ud_gamepad_expo._min = 0.0!
        Me.ud_gamepad_expo._sprachtag = "ud_gamepad_expo"
        Me.ud_gamepad_expo._standard = 0.0!
        Me.ud_gamepad_expo._textboxgröße = 80
        Me.ud_gamepad_expo._unit = Calleza.e_unit.prozent
        Me.ud_gamepad_expo._use_steps = true
        Me.ud_gamepad_expo.BackColor = System.Drawing.Color.White
        Me.ud_gamepad_expo.Location = New System.Drawing.Point(5, 80)
        Me.ud_gamepad_expo.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_gamepad_expo.Name = "ud_gamepad_expo"
        Me.ud_gamepad_expo.Size = New System.Drawing.Size(275, 21)
        Me.ud_gamepad_expo.TabIndex = 1090
        Me.ud_gamepad_expo.TabStop = false
        '
        'chk_gamepad_beep
        '
        Me.chk_gamepad_beep._alignment = Calleza.e_align.right
        Me.chk_gamepad_beep._controltag = "gamepad_beep"
        Me.chk_gamepad_beep._sprachtag = "chk_gamepad_beep"
        Me.chk_gamepad_beep._standard = false
        Me.chk_gamepad_beep.BackColor = System.Drawing.Color.White
        Me.chk_gamepad_beep.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_gamepad_beep.Location = New System.Drawing.Point(5, 155)
        Me.chk_gamepad_beep.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_gamepad_beep.Name = "chk_gamepad_beep"
        Me.chk_gamepad_beep.Size = New System.Drawing.Size(275, 25)
        Me.chk_gamepad_beep.TabIndex = 1089
        Me.chk_gamepad_beep.TabStop = false
        '
        'ud_gamepad_sensitivity
        '
        Me.ud_gamepad_sensitivity._automatik = false
        Me.ud_gamepad_sensitivity._controltag = "Gamepad Sensitivity"
        Me.ud_gamepad_sensitivity._increase = -1.0!
        Me.ud_gamepad_sensitivity._max = 100.0!
        Me.ud_gamepad_sensitivity._min = 0.1R
        Me.ud_gamepad_sensitivity._sprachtag = "ud_gamepad_sensitivity"
        Me.ud_gamepad_sensitivity._standard = 2.0!
        Me.ud_gamepad_sensitivity._textboxgröße = 80
        Me.ud_gamepad_sensitivity._unit = Calleza.e_unit.prozent
        Me.ud_gamepad_sensitivity._use_steps = true
        Me.ud_gamepad_sensitivity.BackColor = System.Drawing.Color.White
        Me.ud_gamepad_sensitivity.Location = New System.Drawing.Point(5, 105)
        Me.ud_gamepad_sensitivity.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_gamepad_sensitivity.Name = "ud_gamepad_sensitivity"
        Me.ud_gamepad_sensitivity.Size = New System.Drawing.Size(275, 21)
        Me.ud_gamepad_sensitivity.TabIndex = 1088
        Me.ud_gamepad_sensitivity.TabStop = false
        '
        'chk_gamepad_singleaxis
        '
        Me.chk_gamepad_singleaxis._alignment = Calleza.e_align.right
        Me.chk_gamepad_singleaxis._controltag = "singleaxis"
        Me.chk_gamepad_singleaxis._sprachtag = "chk_gamepad_singleaxis"
        Me.chk_gamepad_singleaxis._standard = false
        Me.chk_gamepad_singleaxis.BackColor = System.Drawing.Color.White
        Me.chk_gamepad_singleaxis.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_gamepad_singleaxis.Location = New System.Drawing.Point(5, 130)
        Me.chk_gamepad_singleaxis.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_gamepad_singleaxis.Name = "chk_gamepad_singleaxis"
        Me.chk_gamepad_singleaxis.Size = New System.Drawing.Size(275, 25)
        Me.chk_gamepad_singleaxis.TabIndex = 1087
        Me.chk_gamepad_singleaxis.TabStop = false
        '
        'ud_gamepad_f2
        '
        Me.ud_gamepad_f2._automatik = false
        Me.ud_gamepad_f2._controltag = ""
        Me.ud_gamepad_f2._increase = -1.0!
        Me.ud_gamepad_f2._max = 100.0!
        Me.ud_gamepad_f2._min = 0.1R
        Me.ud_gamepad_f2._sprachtag = "ud_gamepad_speed2"
        Me.ud_gamepad_f2._standard = 100.0!
        Me.ud_gamepad_f2._textboxgröße = 80
        Me.ud_gamepad_f2._unit = Calleza.e_unit.prozent
        Me.ud_gamepad_f2._use_steps = true
        Me.ud_gamepad_f2.BackColor = System.Drawing.Color.White
        Me.ud_gamepad_f2.Location = New System.Drawing.Point(5, 55)
        Me.ud_gamepad_f2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_gamepad_f2.Name = "ud_gamepad_f2"
        Me.ud_gamepad_f2.Size = New System.Drawing.Size(275, 21)
        Me.ud_gamepad_f2.TabIndex = 1086
        Me.ud_gamepad_f2.TabStop = false
        '
        'ud_gamepad_f1
        '
        Me.ud_gamepad_f1._automatik = false
        Me.ud_gamepad_f1._controltag = ""
        Me.ud_gamepad_f1._increase = -1.0!
        Me.ud_gamepad_f1._max = 100.0!
        Me.ud_gamepad_f1._min = 0.1R
        Me.ud_gamepad_f1._sprachtag = "ud_gamepad_speed1"
        Me.ud_gamepad_f1._standard = 2.0!
        Me.ud_gamepad_f1._textboxgröße = 80
        Me.ud_gamepad_f1._unit = Calleza.e_unit.prozent
        Me.ud_gamepad_f1._use_steps = true
        Me.ud_gamepad_f1.BackColor = System.Drawing.Color.White
        Me.ud_gamepad_f1.Location = New System.Drawing.Point(5, 30)
        Me.ud_gamepad_f1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_gamepad_f1.Name = "ud_gamepad_f1"
        Me.ud_gamepad_f1.Size = New System.Drawing.Size(275, 21)
        Me.ud_gamepad_f1.TabIndex = 1085
        Me.ud_gamepad_f1.TabStop = false
        '
        'ct_gamepad_help
        '
        Me.ct_gamepad_help._controltag = ""
        Me.ct_gamepad_help._document = ""
        Me.ct_gamepad_help._has_scrollbar = true
        Me.ct_gamepad_help._sprachtag = "tab_controller_gamepad_tip"
        Me.ct_gamepad_help.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ct_gamepad_help.BackColor = System.Drawing.Color.White
        Me.ct_gamepad_help.Location = New System.Drawing.Point(285, 3)
        Me.ct_gamepad_help.Name = "ct_gamepad_help"
        Me.ct_gamepad_help.Size = New System.Drawing.Size(682, 589)
        Me.ct_gamepad_help.TabIndex = 1084
        Me.ct_gamepad_help.TabStop = false
        '
        'chk_gamepad_enabled
        '
        Me.chk_gamepad_enabled._alignment = Calleza.e_align.right
        Me.chk_gamepad_enabled._controltag = "gamepad"
        Me.chk_gamepad_enabled._sprachtag = "chk_gamepad"
        Me.chk_gamepad_enabled._standard = false
        Me.chk_gamepad_enabled.BackColor = System.Drawing.Color.White
        Me.chk_gamepad_enabled.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_gamepad_enabled.Location = New System.Drawing.Point(5, 5)
        Me.chk_gamepad_enabled.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_gamepad_enabled.Name = "chk_gamepad_enabled"
        Me.chk_gamepad_enabled.Size = New System.Drawing.Size(275, 25)
        Me.chk_gamepad_enabled.TabIndex = 1083
        Me.chk_gamepad_enabled.TabStop = false
        '
        'tab_controls
        '
        Me.tab_controls._controltag = ""
        Me.tab_controls._sprachtag = "tab_controls"
        Me.tab_controls.BackColor = System.Drawing.Color.White
        Me.tab_controls.Location = New System.Drawing.Point(4, 44)
        Me.tab_controls.Name = "tab_controls"
        Me.tab_controls.Size = New System.Drawing.Size(970, 595)
        Me.tab_controls.TabIndex = 15
        Me.tab_controls.Text = "Bedienelemente"
        Me.tab_controls.UseVisualStyleBackColor = true
        '
        'tab_controller_webcam
        '
        Me.tab_controller_webcam._controltag = ""
        Me.tab_controller_webcam._sprachtag = ""
        Me.tab_controller_webcam.BackColor = System.Drawing.Color.White
        Me.tab_controller_webcam.Controls.Add(Me.chk_webcam_align)
        Me.tab_controller_webcam.Controls.Add(Me.edt_webcam_prog)
        Me.tab_controller_webcam.Controls.Add(Me.ct_webcam)
        Me.tab_controller_webcam.Controls.Add(Me.ud_webcam_offset_y)
        Me.tab_controller_webcam.Controls.Add(Me.ud_webcam_offset_x)
        Me.tab_controller_webcam.Controls.Add(Me.ud_webcam_rand_3)
        Me.tab_controller_webcam.Controls.Add(Me.ud_webcam_rand_2)
        Me.tab_controller_webcam.Controls.Add(Me.ud_webcam_rand_1)
        Me.tab_controller_webcam.Controls.Add(Me.ud_webcam_rand_0)
        Me.tab_controller_webcam.Controls.Add(Me.btn_search)
        Me.tab_controller_webcam.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_webcam.Name = "tab_controller_webcam"
        Me.tab_controller_webcam.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_webcam.TabIndex = 16
        Me.tab_controller_webcam.Text = "Webcam"
        '
        'chk_webcam_align
        '
        Me.chk_webcam_align._alignment = Calleza.e_align.right
        Me.chk_webcam_align._controltag = "webcam align"
        Me.chk_webcam_align._sprachtag = "chk_webcam_align"
        Me.chk_webcam_align._standard = false
        Me.chk_webcam_align.BackColor = System.Drawing.Color.White
        Me.chk_webcam_align.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_webcam_align.Location = New System.Drawing.Point(5, 180)
        Me.chk_webcam_align.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_webcam_align.Name = "chk_webcam_align"
        Me.chk_webcam_align.Size = New System.Drawing.Size(347, 25)
        Me.chk_webcam_align.TabIndex = 1091
        Me.chk_webcam_align.TabStop = false
        '
        'edt_webcam_prog
        '
        Me.edt_webcam_prog._controltag = "webcam path"
        Me.edt_webcam_prog._sprachtag = "edt_webcam_path"
        Me.edt_webcam_prog._textboxgröße = 120
        Me.edt_webcam_prog.BackColor = System.Drawing.Color.White
        Me.edt_webcam_prog.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.edt_webcam_prog.Location = New System.Drawing.Point(5, 5)
        Me.edt_webcam_prog.Name = "edt_webcam_prog"
        Me.edt_webcam_prog.Size = New System.Drawing.Size(330, 21)
        Me.edt_webcam_prog.TabIndex = 1090
        Me.edt_webcam_prog.TabStop = false
        '
        'ct_webcam
        '
        Me.ct_webcam._controltag = ""
        Me.ct_webcam._document = ""
        Me.ct_webcam._has_scrollbar = true
        Me.ct_webcam._sprachtag = "tab_controller_webcam_tip"
        Me.ct_webcam.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom)  _
            Or System.Windows.Forms.AnchorStyles.Left)  _
            Or System.Windows.Forms.AnchorStyles.Right),System.Windows.Forms.AnchorStyles)
        Me.ct_webcam.BackColor = System.Drawing.Color.White
        Me.ct_webcam.Location = New System.Drawing.Point(360, 5)
        Me.ct_webcam.Name = "ct_webcam"
        Me.ct_webcam.Size = New System.Drawing.Size(604, 587)
        Me.ct_webcam.TabIndex = 1089
        Me.ct_webcam.TabStop = false
        '
        'ud_webcam_offset_y
        '
        Me.ud_webcam_offset_y._automatik = false
        Me.ud_webcam_offset_y._controltag = ""
        Me.ud_webcam_offset_y._increase = -1.0!
        Me.ud_webcam_offset_y._max = 10000.0!
        Me.ud_webcam_offset_y._min = -10000.0!
        Me.ud_webcam_offset_y._sprachtag = "ud_webcam_shift_y"
        Me.ud_webcam_offset_y._standard = 0.0!
        Me.ud_webcam_offset_y._textboxgröße = 120
        Me.ud_webcam_offset_y._unit = Calleza.e_unit.length
        Me.ud_webcam_offset_y._use_steps = true
        Me.ud_webcam_offset_y.BackColor = System.Drawing.Color.White
        Me.ud_webcam_offset_y.Location = New System.Drawing.Point(5, 155)
        Me.ud_webcam_offset_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_webcam_offset_y.Name = "ud_webcam_offset_y"
        Me.ud_webcam_offset_y.Size = New System.Drawing.Size(350, 25)
        Me.ud_webcam_offset_y.TabIndex = 1073
        Me.ud_webcam_offset_y.TabStop = false
        '
        'ud_webcam_offset_x
        '
        Me.ud_webcam_offset_x._automatik = false
        Me.ud_webcam_offset_x._controltag = ""
        Me.ud_webcam_offset_x._increase = -1.0!
        Me.ud_webcam_offset_x._max = 10000.0!
        Me.ud_webcam_offset_x._min = -10000.0!
        Me.ud_webcam_offset_x._sprachtag = "ud_webcam_shift_x"
        Me.ud_webcam_offset_x._standard = 0.0!
        Me.ud_webcam_offset_x._textboxgröße = 120
        Me.ud_webcam_offset_x._unit = Calleza.e_unit.length
        Me.ud_webcam_offset_x._use_steps = true
        Me.ud_webcam_offset_x.BackColor = System.Drawing.Color.White
        Me.ud_webcam_offset_x.Location = New System.Drawing.Point(5, 130)
        Me.ud_webcam_offset_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_webcam_offset_x.Name = "ud_webcam_offset_x"
        Me.ud_webcam_offset_x.Size = New System.Drawing.Size(350, 25)
        Me.ud_webcam_offset_x.TabIndex = 1072
        Me.ud_webcam_offset_x.TabStop = false
        '
        'ud_webcam_rand_3
        '
        Me.ud_webcam_rand_3._automatik = false
        Me.ud_webcam_rand_3._controltag = ""
        Me.ud_webcam_rand_3._increase = -1.0!
        Me.ud_webcam_rand_3._max = 10000.0!
        Me.ud_webcam_rand_3._min = 0.0!
        Me.ud_webcam_rand_3._sprachtag = "ud_border_bottom"
        Me.ud_webcam_rand_3._standard = 0.0!
        Me.ud_webcam_rand_3._textboxgröße = 120
        Me.ud_webcam_rand_3._unit = Calleza.e_unit.int
        Me.ud_webcam_rand_3._use_steps = true
        Me.ud_webcam_rand_3.BackColor = System.Drawing.Color.White
        Me.ud_webcam_rand_3.Location = New System.Drawing.Point(5, 105)
        Me.ud_webcam_rand_3.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_webcam_rand_3.Name = "ud_webcam_rand_3"
        Me.ud_webcam_rand_3.Size = New System.Drawing.Size(350, 25)
        Me.ud_webcam_rand_3.TabIndex = 1071
        Me.ud_webcam_rand_3.TabStop = false
        '
        'ud_webcam_rand_2
        '
        Me.ud_webcam_rand_2._automatik = false
        Me.ud_webcam_rand_2._controltag = ""
        Me.ud_webcam_rand_2._increase = -1.0!
        Me.ud_webcam_rand_2._max = 10000.0!
        Me.ud_webcam_rand_2._min = 0.0!
        Me.ud_webcam_rand_2._sprachtag = "ud_border_top"
        Me.ud_webcam_rand_2._standard = 0.0!
        Me.ud_webcam_rand_2._textboxgröße = 120
        Me.ud_webcam_rand_2._unit = Calleza.e_unit.int
        Me.ud_webcam_rand_2._use_steps = true
        Me.ud_webcam_rand_2.BackColor = System.Drawing.Color.White
        Me.ud_webcam_rand_2.Location = New System.Drawing.Point(5, 80)
        Me.ud_webcam_rand_2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_webcam_rand_2.Name = "ud_webcam_rand_2"
        Me.ud_webcam_rand_2.Size = New System.Drawing.Size(350, 25)
        Me.ud_webcam_rand_2.TabIndex = 1070
        Me.ud_webcam_rand_2.TabStop = false
        '
        'ud_webcam_rand_1
        '
        Me.ud_webcam_rand_1._automatik = false
        Me.ud_webcam_rand_1._controltag = ""
        Me.ud_webcam_rand_1._increase = -1.0!
        Me.ud_webcam_rand_1._max = 10000.0!
        Me.ud_webcam_rand_1._min = 0.0!
        Me.ud_webcam_rand_1._sprachtag = "ud_border_right"
        Me.ud_webcam_rand_1._standard = 0.0!
        Me.ud_webcam_rand_1._textboxgröße = 120
        Me.ud_webcam_rand_1._unit = Calleza.e_unit.int
        Me.ud_webcam_rand_1._use_steps = true
        Me.ud_webcam_rand_1.BackColor = System.Drawing.Color.White
        Me.ud_webcam_rand_1.Location = New System.Drawing.Point(5, 55)
        Me.ud_webcam_rand_1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_webcam_rand_1.Name = "ud_webcam_rand_1"
        Me.ud_webcam_rand_1.Size = New System.Drawing.Size(350, 25)
        Me.ud_webcam_rand_1.TabIndex = 1069
        Me.ud_webcam_rand_1.TabStop = false
        '
        'ud_webcam_rand_0
        '
        Me.ud_webcam_rand_0._automatik = false
        Me.ud_webcam_rand_0._controltag = ""
        Me.ud_webcam_rand_0._increase = -1.0!
        Me.ud_webcam_rand_0._max = 10000.0!
        Me.ud_webcam_rand_0._min = 0.0!
        Me.ud_webcam_rand_0._sprachtag = "ud_border_left"
        Me.ud_webcam_rand_0._standard = 0.0!
        Me.ud_webcam_rand_0._textboxgröße = 120
        Me.ud_webcam_rand_0._unit = Calleza.e_unit.int
        Me.ud_webcam_rand_0._use_steps = true
        Me.ud_webcam_rand_0.BackColor = System.Drawing.Color.White
        Me.ud_webcam_rand_0.Location = New System.Drawing.Point(5, 30)
        Me.ud_webcam_rand_0.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_webcam_rand_0.Name = "ud_webcam_rand_0"
        Me.ud_webcam_rand_0.Size = New System.Drawing.Size(350, 25)
        Me.ud_webcam_rand_0.TabIndex = 1068
        Me.ud_webcam_rand_0.TabStop = false
        '
        'btn_search
        '
        Me.btn_search._controltag = "cam app search"
        Me.btn_search._pic = ""
        Me.btn_search._rotation = 0.0R
        Me.btn_search._sprachtag = "btn_search"
        Me.btn_search._t_str = ""
        Me.btn_search.Location = New System.Drawing.Point(335, 5)
        Me.btn_search.Name = "btn_search"
        Me.btn_search.Size = New System.Drawing.Size(20, 20)
        Me.btn_search.TabIndex = 1067
        Me.btn_search.TabStop = false
        '
        'tab_controller_misc
        '
        Me.tab_controller_misc._controltag = ""
        Me.tab_controller_misc._sprachtag = "tab_controller_misc"
        Me.tab_controller_misc.BackColor = System.Drawing.Color.White
        Me.tab_controller_misc.Controls.Add(Me.ud_surface_speed)
        Me.tab_controller_misc.Controls.Add(Me.chk_touchmode)
        Me.tab_controller_misc.Controls.Add(Me.ud_back_up_distance)
        Me.tab_controller_misc.Location = New System.Drawing.Point(4, 44)
        Me.tab_controller_misc.Name = "tab_controller_misc"
        Me.tab_controller_misc.Size = New System.Drawing.Size(970, 595)
        Me.tab_controller_misc.TabIndex = 14
        Me.tab_controller_misc.Text = "Misc"
        Me.tab_controller_misc.UseVisualStyleBackColor = true
        '
        'ud_surface_speed
        '
        Me.ud_surface_speed._automatik = false
        Me.ud_surface_speed._controltag = ""
        Me.ud_surface_speed._increase = -1.0!
        Me.ud_surface_speed._max = 10000.0!
        Me.ud_surface_speed._min = 0.01R
        Me.ud_surface_speed._sprachtag = "ud_surface_speed"
        Me.ud_surface_speed._standard = 5.0!
        Me.ud_surface_speed._textboxgröße = 125
        Me.ud_surface_speed._unit = Calleza.e_unit.feed
        Me.ud_surface_speed._use_steps = true
        Me.ud_surface_speed.BackColor = System.Drawing.Color.White
        Me.ud_surface_speed.Location = New System.Drawing.Point(5, 30)
        Me.ud_surface_speed.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_surface_speed.Name = "ud_surface_speed"
        Me.ud_surface_speed.Size = New System.Drawing.Size(300, 21)
        Me.ud_surface_speed.TabIndex = 1119
        Me.ud_surface_speed.TabStop = false
        '
        'chk_touchmode
        '
        Me.chk_touchmode._alignment = Calleza.e_align.right
        Me.chk_touchmode._controltag = "touchmode"
        Me.chk_touchmode._sprachtag = "chk_touchmode"
        Me.chk_touchmode._standard = false
        Me.chk_touchmode.BackColor = System.Drawing.Color.White
        Me.chk_touchmode.Font = New System.Drawing.Font("Arial", 9!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.chk_touchmode.Location = New System.Drawing.Point(5, 55)
        Me.chk_touchmode.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_touchmode.Name = "chk_touchmode"
        Me.chk_touchmode.Size = New System.Drawing.Size(300, 25)
        Me.chk_touchmode.TabIndex = 1118
        Me.chk_touchmode.TabStop = false
        '
        'ud_back_up_distance
        '
        Me.ud_back_up_distance._automatik = false
        Me.ud_back_up_distance._controltag = ""
        Me.ud_back_up_distance._increase = -1.0!
        Me.ud_back_up_distance._max = 100.0!
        Me.ud_back_up_distance._min = 0.1R
        Me.ud_back_up_distance._sprachtag = "ud_back_up_distance"
        Me.ud_back_up_distance._standard = 1.0!
        Me.ud_back_up_distance._textboxgröße = 125
        Me.ud_back_up_distance._unit = Calleza.e_unit.length
        Me.ud_back_up_distance._use_steps = true
        Me.ud_back_up_distance.BackColor = System.Drawing.Color.White
        Me.ud_back_up_distance.Location = New System.Drawing.Point(5, 5)
        Me.ud_back_up_distance.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_back_up_distance.Name = "ud_back_up_distance"
        Me.ud_back_up_distance.Size = New System.Drawing.Size(300, 21)
        Me.ud_back_up_distance.TabIndex = 1117
        Me.ud_back_up_distance.TabStop = false
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._pic = "img_yes"
        Me.btn_ok._rotation = 0.0R
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok._t_str = ""
        Me.btn_ok.Location = New System.Drawing.Point(841, 648)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1074
        Me.btn_ok.TabStop = false
        '
        'btn_toolchangepos
        '
        Me.btn_toolchangepos._controltag = "toolchangepos"
        Me.btn_toolchangepos._pic = ""
        Me.btn_toolchangepos._rotation = 0.0R
        Me.btn_toolchangepos._sprachtag = "btn_toolchangepos"
        Me.btn_toolchangepos._t_str = ""
        Me.btn_toolchangepos.Location = New System.Drawing.Point(5, 90)
        Me.btn_toolchangepos.Name = "btn_toolchangepos"
        Me.btn_toolchangepos.Size = New System.Drawing.Size(298, 30)
        Me.btn_toolchangepos.TabIndex = 3015
        Me.btn_toolchangepos.TabStop = false
        '
        'dialog_controllereinstellungen
        '
        Me._sprachtag = "dialog_controllereinstellungen"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(984, 682)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.tab_einstellungen)
        Me.Name = "dialog_controllereinstellungen"
        Me.Text = "dialog_controllereinstellungen"
        Me.tab_einstellungen.ResumeLayout(false)
        Me.tab_controller_basics.ResumeLayout(false)
        CType(Me.btn_controller_restore,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_cnc_save,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_cnc_open,System.ComponentModel.ISupportInitialize).EndInit
        Me.TabControl3.ResumeLayout(false)
        Me.tab_cnc_overview.ResumeLayout(false)
        Me.tab_cnc_installation.ResumeLayout(false)
        Me.grp_status.ResumeLayout(false)
        CType(Me.btn_apply,System.ComponentModel.ISupportInitialize).EndInit
        Me.tab_controller_spindle.ResumeLayout(false)
        Me.TabControl1.ResumeLayout(false)
        Me.tab_spindel1.ResumeLayout(false)
        Me.tab_spindel2.ResumeLayout(false)
        Me.tab_controller_inputs.ResumeLayout(false)
        CType(Me.lbl_input_status,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lbl_input_pullup,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.lbl_input_logic,System.ComponentModel.ISupportInitialize).EndInit
        Me.tab_controller_softlimits.ResumeLayout(false)
        CType(Me.btn_parkpos,System.ComponentModel.ISupportInitialize).EndInit
        Me.tab_controller_tool_probe.ResumeLayout(false)
        Me.tab_controller_tastblock.ResumeLayout(false)
        Me.tab_controller_keyboard.ResumeLayout(false)
        Me.tab_controller_keyboard.PerformLayout
        CType(Me.Pic_Manual_Move,System.ComponentModel.ISupportInitialize).EndInit
        Me.tab_controller_gamepad.ResumeLayout(false)
        Me.tab_controller_webcam.ResumeLayout(false)
        CType(Me.btn_search,System.ComponentModel.ISupportInitialize).EndInit
        Me.tab_controller_misc.ResumeLayout(false)
        CType(Me.btn_ok,System.ComponentModel.ISupportInitialize).EndInit
        CType(Me.btn_toolchangepos,System.ComponentModel.ISupportInitialize).EndInit
        Me.ResumeLayout(false)

End Sub


End Class
