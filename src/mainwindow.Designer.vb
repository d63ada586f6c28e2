Partial Class mainwindow
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainwindow))
        Me.mainmenu = New System.Windows.Forms.MenuStrip()
        Me.mnu_file = New Calleza.my_MenuItem()
        Me.mnu_open = New Calleza.my_MenuItem()
        Me.mnu_insert = New Calleza.my_MenuItem()
        Me.mnu_update = New Calleza.my_MenuItem()
        Me.mnu_save_project = New Calleza.my_MenuItem()
        Me.mnu_save_project_as = New Calleza.my_MenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_save_cnc = New Calleza.my_MenuItem()
        Me.mnu_machine = New Calleza.my_MenuItem()
        Me.mnu_machine_return = New Calleza.my_MenuItem()
        Me.mnu_edit = New Calleza.my_MenuItem()
        Me.mnu_copy = New Calleza.my_MenuItem()
        Me.mnu_paste = New Calleza.my_MenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_delete = New Calleza.my_MenuItem()
        Me.mnu_sb1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_group = New Calleza.my_MenuItem()
        Me.mnu_ungroup = New Calleza.my_MenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_items_ausblenden = New Calleza.my_MenuItem()
        Me.mnu_items_einblenden = New Calleza.my_MenuItem()
        Me.mnu_sb2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_order = New Calleza.my_MenuItem()
        Me.mnu_view = New Calleza.my_MenuItem()
        Me.mnu_zoom_in = New Calleza.my_MenuItem()
        Me.mnu_zoom_out = New Calleza.my_MenuItem()
        Me.mnu_grid = New Calleza.my_MenuItem()
        Me.mnu_work_area = New Calleza.my_MenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_tool_list = New Calleza.my_MenuItem()
        Me.mnu_layer_list = New Calleza.my_MenuItem()
        Me.mnu_controller = New Calleza.my_MenuItem()
        Me.mnu_auto = New Calleza.my_MenuItem()
        Me.mnu_objects = New Calleza.my_MenuItem()
        Me.mnu_tabs = New Calleza.my_MenuItem()
        Me.mnu_overcut = New Calleza.my_MenuItem()
        Me.mnu_img_carve = New Calleza.my_MenuItem()
        Me.mnu_register = New Calleza.my_MenuItem()
        Me.mnu_help = New Calleza.my_MenuItem()
        Me.mnu_help_overview = New Calleza.my_MenuItem()
        Me.mnu_help_videos = New Calleza.my_MenuItem()
        Me.mnu_video_first_steps = New Calleza.my_MenuItem()
        Me.mnu_video_tool_list = New Calleza.my_MenuItem()
        Me.mnu_video_toolpath = New Calleza.my_MenuItem()
        Me.mnu_video_arrange = New Calleza.my_MenuItem()
        Me.mnu_video_carves = New Calleza.my_MenuItem()
        Me.mnu_video_text = New Calleza.my_MenuItem()
        Me.mnu_video_thread = New Calleza.my_MenuItem()
        Me.mnu_video_3d = New Calleza.my_MenuItem()
        Me.mnu_admin = New Calleza.my_MenuItem()
        Me.mnu_count_code = New Calleza.my_MenuItem()
        Me.mnu_vektorrenderer = New Calleza.my_MenuItem()
        Me.SchriftEinlesenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchriftExportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpracheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_save_languagefile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_change_language_id = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnu_delete_language_id = New System.Windows.Forms.ToolStripMenuItem()
        Me.mn2_edit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mn2_copy = New Calleza.my_MenuItem()
        Me.mn2_paste = New Calleza.my_MenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn2_delete = New Calleza.my_MenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn2_group = New Calleza.my_MenuItem()
        Me.mn2_ungroup = New Calleza.my_MenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mn2_items_ausblenden = New Calleza.my_MenuItem()
        Me.mn2_items_einblenden = New Calleza.my_MenuItem()
        Me.messagetimer = New System.Windows.Forms.Timer(Me.components)
        Me.Tabs = New Calleza.my_Tabcontrol()
        Me.tab_workspace = New Calleza.my_Tabpage()
        Me.btn_stl_zero = New Calleza.my_button()
        Me.btn_stl_ok = New Calleza.my_button()
        Me.btn_stl_deselect_area = New Calleza.my_button()
        Me.btn_stl_select_area = New Calleza.my_button()
        Me.btn_drawing = New Calleza.my_button()
        Me.btn_toolpath = New Calleza.my_button()
        Me.btn_transform_flip_v = New Calleza.my_button()
        Me.btn_transform_flip_h = New Calleza.my_button()
        Me.btn_transform_rotate = New Calleza.my_button()
        Me.btn_transform_stamp = New Calleza.my_button()
        Me.btn_transform_tile = New Calleza.my_button()
        Me.btn_align_ru = New Calleza.my_button()
        Me.btn_align_rm = New Calleza.my_button()
        Me.btn_align_ro = New Calleza.my_button()
        Me.btn_align_mu = New Calleza.my_button()
        Me.btn_align_mm = New Calleza.my_button()
        Me.btn_align_mo = New Calleza.my_button()
        Me.btn_align_lu = New Calleza.my_button()
        Me.btn_align_lm = New Calleza.my_button()
        Me.btn_align_lo = New Calleza.my_button()
        Me.btn_transform_align = New Calleza.my_button()
        Me.btn_group_select = New Calleza.my_button()
        Me.btn_group_drill = New Calleza.my_button()
        Me.btn_shape = New Calleza.my_button()
        Me.btn_rectangular = New Calleza.my_button()
        Me.btn_transform_scale = New Calleza.my_button()
        Me.btn_transform_move = New Calleza.my_button()
        Me.btn_thread = New Calleza.my_button()
        Me.btn_carve = New Calleza.my_button()
        Me.btn_point_find_center = New Calleza.my_button()
        Me.btn_point_intersection = New Calleza.my_button()
        Me.btn_point_auto = New Calleza.my_button()
        Me.btn_complete = New Calleza.my_button()
        Me.btn_manual = New Calleza.my_button()
        Me.btn_auto = New Calleza.my_button()
        Me.btn_right = New Calleza.my_button()
        Me.btn_direct = New Calleza.my_button()
        Me.btn_left = New Calleza.my_button()
        Me.btn_preview = New Calleza.my_button()
        Me.btn_zero = New Calleza.my_button()
        Me.btn_code = New Calleza.my_button()
        Me.btn_text = New Calleza.my_button()
        Me.btn_circular_pocket = New Calleza.my_button()
        Me.btn_drill = New Calleza.my_button()
        Me.btn_inside = New Calleza.my_button()
        Me.btn_outside = New Calleza.my_button()
        Me.btn_select = New Calleza.my_button()
        Me.btn_engraving = New Calleza.my_button()
        Me.Anzeige = New System.Windows.Forms.PictureBox()
        Me.tab_setup = New Calleza.my_Tabpage()
        Me.tab_einstellungen2 = New Calleza.my_Tabcontrol()
        Me.tab_basics = New Calleza.my_Tabpage()
        Me.lst_length_unit_drawing = New Calleza.my_dropdown()
        Me.lst_baselanguage = New Calleza.my_dropdown()
        Me.lst_length_unit_stl = New Calleza.my_dropdown()
        Me.lst_language = New Calleza.my_dropdown()
        Me.lst_cut_direction = New Calleza.my_dropdown()
        Me.lst_z_zero = New Calleza.my_dropdown()
        Me.lst_length_unit_calleza = New Calleza.my_dropdown()
        Me.lst_end = New Calleza.my_dropdown()
        Me.lst_start = New Calleza.my_dropdown()
        Me.lst_feed_unit_calleza = New Calleza.my_dropdown()
        Me.ud_clearance_plane = New Calleza.my_ud()
        Me.tab_programs = New Calleza.my_Tabpage()
        Me.tab_programs2 = New Calleza.my_Tabcontrol()
        Me.tab_preset = New Calleza.my_Tabpage()
        Me.ct_postprocessor = New Calleza.my_colortext()
        Me.lst_feed_unit_controller = New Calleza.my_dropdown()
        Me.lst_presets = New Calleza.my_liste()
        Me.btn_pp_save = New Calleza.my_button()
        Me.lst_length_unit_controller = New Calleza.my_dropdown()
        Me.chk_z_invert = New Calleza.my_checkbox()
        Me.btn_pp_open = New Calleza.my_button()
        Me.edt_cnc_extension = New Calleza.my_lbltext()
        Me.chk_ij_relative = New Calleza.my_checkbox()
        Me.chk_use_arcs = New Calleza.my_checkbox()
        Me.tab_texts = New Calleza.my_Tabpage()
        Me.TabControl1 = New Calleza.my_Tabcontrol()
        Me.tab_prog_start = New Calleza.my_Tabpage()
        Me.ct_prog_start = New Calleza.my_colortext()
        Me.edt_program_start = New Calleza.my_textbox()
        Me.tab_prog_end = New Calleza.my_Tabpage()
        Me.ct_prog_end = New Calleza.my_colortext()
        Me.edt_program_end = New Calleza.my_textbox()
        Me.tab_operation_start = New Calleza.my_Tabpage()
        Me.ct_operation_start = New Calleza.my_colortext()
        Me.edt_operation_start = New Calleza.my_textbox()
        Me.tab_tool_change = New Calleza.my_Tabpage()
        Me.ct_tool_change = New Calleza.my_colortext()
        Me.edt_tool_change = New Calleza.my_textbox()
        Me.tab_laser = New Calleza.my_Tabpage()
        Me.lbl_laser_off = New Calleza.my_Label()
        Me.lbl_laser_on = New Calleza.my_Label()
        Me.ct_laser = New Calleza.my_colortext()
        Me.edt_laser_off = New Calleza.my_textbox()
        Me.edt_laser_on = New Calleza.my_textbox()
        Me.tab_values = New Calleza.my_Tabpage()
        Me.ud_start_value_n = New Calleza.my_ud()
        Me.lbl_f_g00 = New Calleza.my_Label()
        Me.edt_f_g00 = New Calleza.my_textbox()
        Me.chk_repeat_n = New Calleza.my_checkbox()
        Me.ud_order_n = New Calleza.my_ud()
        Me.ud_scale_n = New Calleza.my_ud()
        Me.edt_format_n = New Calleza.my_textbox()
        Me.chk_enable_n = New Calleza.my_checkbox()
        Me.edt_name_n = New Calleza.my_textbox()
        Me.lbl_n = New Calleza.my_Label()
        Me.lbl_down_z = New Calleza.my_Label()
        Me.lbl_up_z = New Calleza.my_Label()
        Me.lbl_up_down_z = New Calleza.my_Label()
        Me.chk_up_down_z = New Calleza.my_checkbox()
        Me.edt_down_z = New Calleza.my_textbox()
        Me.edt_up_z = New Calleza.my_textbox()
        Me.chk_repeat_s = New Calleza.my_checkbox()
        Me.chk_repeat_f = New Calleza.my_checkbox()
        Me.chk_repeat_j = New Calleza.my_checkbox()
        Me.chk_repeat_i = New Calleza.my_checkbox()
        Me.chk_repeat_z = New Calleza.my_checkbox()
        Me.chk_repeat_y = New Calleza.my_checkbox()
        Me.chk_repeat_x = New Calleza.my_checkbox()
        Me.ud_scale_s = New Calleza.my_ud()
        Me.ud_scale_f = New Calleza.my_ud()
        Me.ud_scale_j = New Calleza.my_ud()
        Me.ud_scale_i = New Calleza.my_ud()
        Me.ud_scale_z = New Calleza.my_ud()
        Me.ud_scale_y = New Calleza.my_ud()
        Me.ud_scale_x = New Calleza.my_ud()
        Me.edt_format_s = New Calleza.my_textbox()
        Me.edt_format_f = New Calleza.my_textbox()
        Me.edt_format_j = New Calleza.my_textbox()
        Me.edt_format_i = New Calleza.my_textbox()
        Me.edt_format_z = New Calleza.my_textbox()
        Me.edt_format_y = New Calleza.my_textbox()
        Me.edt_format_x = New Calleza.my_textbox()
        Me.ud_order_s = New Calleza.my_ud()
        Me.ud_order_f = New Calleza.my_ud()
        Me.ud_order_j = New Calleza.my_ud()
        Me.ud_order_i = New Calleza.my_ud()
        Me.ud_order_z = New Calleza.my_ud()
        Me.ud_order_y = New Calleza.my_ud()
        Me.ud_order_x = New Calleza.my_ud()
        Me.chk_enable_s = New Calleza.my_checkbox()
        Me.chk_enable_f = New Calleza.my_checkbox()
        Me.chk_enable_j = New Calleza.my_checkbox()
        Me.chk_enable_i = New Calleza.my_checkbox()
        Me.chk_enable_z = New Calleza.my_checkbox()
        Me.chk_enable_y = New Calleza.my_checkbox()
        Me.chk_enable_x = New Calleza.my_checkbox()
        Me.edt_name_s = New Calleza.my_textbox()
        Me.edt_name_f = New Calleza.my_textbox()
        Me.edt_name_j = New Calleza.my_textbox()
        Me.edt_name_i = New Calleza.my_textbox()
        Me.edt_name_z = New Calleza.my_textbox()
        Me.edt_name_y = New Calleza.my_textbox()
        Me.edt_name_x = New Calleza.my_textbox()
        Me.lbl_order = New Calleza.my_Label()
        Me.lbl_enable = New Calleza.my_Label()
        Me.lbl_repeat = New Calleza.my_Label()
        Me.lbl_start_value_n = New Calleza.my_Label()
        Me.lbl_scale = New Calleza.my_Label()
        Me.lbl_format = New Calleza.my_Label()
        Me.lbl_name = New Calleza.my_Label()
        Me.lbl_s = New Calleza.my_Label()
        Me.lbl_f = New Calleza.my_Label()
        Me.lbl_j = New Calleza.my_Label()
        Me.lbl_i = New Calleza.my_Label()
        Me.lbl_z = New Calleza.my_Label()
        Me.lbl_y = New Calleza.my_Label()
        Me.lbl_x = New Calleza.my_Label()
        Me.tab_commands = New Calleza.my_Tabpage()
        Me.edt_cmd_g03 = New Calleza.my_lbltext()
        Me.chk_cmd_repeat = New Calleza.my_checkbox()
        Me.ud_cmd_order = New Calleza.my_ud()
        Me.edt_cmd_g02 = New Calleza.my_lbltext()
        Me.edt_cmd_g01 = New Calleza.my_lbltext()
        Me.edt_cmd_g00 = New Calleza.my_lbltext()
        Me.tab_formatting = New Calleza.my_Tabpage()
        Me.lst_file_encoding = New Calleza.my_dropdown()
        Me.edt_char_replace = New Calleza.my_textbox()
        Me.lbl_char_replace = New Calleza.my_Label()
        Me.edt_line_end = New Calleza.my_lbltext()
        Me.edt_decimal_point = New Calleza.my_lbltext()
        Me.edt_delimiter = New Calleza.my_lbltext()
        Me.lbl_delimiter = New Calleza.my_Label()
        Me.tab_controller = New Calleza.my_Tabpage()
        Me.TabControl2 = New Calleza.my_Tabcontrol()
        Me.tab_controller_basics = New Calleza.my_Tabpage()
        Me.btn_controller_restore = New Calleza.my_button()
        Me.lst_pin_layout = New Calleza.my_dropdown()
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
        Me.lst_controller_preset = New Calleza.my_dropdown()
        Me.TabControl3 = New Calleza.my_Tabcontrol()
        Me.tab_cnc_overview = New Calleza.my_Tabpage()
        Me.ct_cnc_overview = New Calleza.my_colortext()
        Me.tab_cnc_installation = New Calleza.my_Tabpage()
        Me.ct_cnc_installation = New Calleza.my_colortext()
        Me.tab_cnc_tuning = New Calleza.my_Tabpage()
        Me.ct_cnc_tuning = New Calleza.my_colortext()
        Me.grp_status = New Calleza.my_GroupBox()
        Me.ct_cncstatus = New Calleza.my_colortext()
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
        Me.ct_spindle = New Calleza.my_colortext()
        Me.ud_min_rpm = New Calleza.my_ud()
        Me.ud_max_rpm = New Calleza.my_ud()
        Me.ud_spindle_delay = New Calleza.my_ud()
        Me.tab_controller_inputs = New Calleza.my_Tabpage()
        Me.ct_inputs = New Calleza.my_colortext()
        Me.lbl_input_logic = New Calleza.my_Label()
        Me.lbl_input_enabled = New Calleza.my_Label()
        Me.lbl_in7 = New Calleza.my_Label()
        Me.lbl_in6 = New Calleza.my_Label()
        Me.lbl_in5 = New Calleza.my_Label()
        Me.lbl_in4 = New Calleza.my_Label()
        Me.lbl_in3 = New Calleza.my_Label()
        Me.lbl_in2 = New Calleza.my_Label()
        Me.lbl_in1 = New Calleza.my_Label()
        Me.lbl_in0 = New Calleza.my_Label()
        Me.chk_in_invert_7 = New Calleza.my_checkbox()
        Me.chk_in_invert_6 = New Calleza.my_checkbox()
        Me.chk_in_invert_5 = New Calleza.my_checkbox()
        Me.chk_in_invert_4 = New Calleza.my_checkbox()
        Me.chk_in_invert_3 = New Calleza.my_checkbox()
        Me.chk_in_invert_2 = New Calleza.my_checkbox()
        Me.chk_in_invert_1 = New Calleza.my_checkbox()
        Me.chk_in_invert_0 = New Calleza.my_checkbox()
        Me.chk_in7 = New Calleza.my_checkbox()
        Me.chk_in6 = New Calleza.my_checkbox()
        Me.chk_in5 = New Calleza.my_checkbox()
        Me.chk_in4 = New Calleza.my_checkbox()
        Me.chk_in3 = New Calleza.my_checkbox()
        Me.chk_in2 = New Calleza.my_checkbox()
        Me.chk_in1 = New Calleza.my_checkbox()
        Me.chk_in0 = New Calleza.my_checkbox()
        Me.tab_controller_softlimits = New Calleza.my_Tabpage()
        Me.chk_arbeitsraum = New Calleza.my_checkbox()
        Me.ud_f_ref2 = New Calleza.my_ud()
        Me.ud_f_ref1 = New Calleza.my_ud()
        Me.ud_limit_bremsstrecke = New Calleza.my_ud()
        Me.ud_limit_z = New Calleza.my_ud()
        Me.ud_limit_y = New Calleza.my_ud()
        Me.ud_limit_x = New Calleza.my_ud()
        Me.tab_controller_tool_probe = New Calleza.my_Tabpage()
        Me.ud_probe_distance = New Calleza.my_ud()
        Me.ud_probe_back_off = New Calleza.my_ud()
        Me.ud_probe_speed = New Calleza.my_ud()
        Me.tab_controller_tastblock = New Calleza.my_Tabpage()
        Me.ud_tastblock_winkelmessabstand = New Calleza.my_ud()
        Me.ud_tastblock_rand = New Calleza.my_ud()
        Me.ud_tastblock_z = New Calleza.my_ud()
        Me.ud_tastblock_y = New Calleza.my_ud()
        Me.ud_tastblock_x = New Calleza.my_ud()
        Me.ud_tastblock_speed = New Calleza.my_ud()
        Me.tab_controller_keyboard = New Calleza.my_Tabpage()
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
        Me.pic_manual_move = New System.Windows.Forms.PictureBox()
        Me.tab_controller_gamepad = New Calleza.my_Tabpage()
        Me.ud_gamepad_speed2 = New Calleza.my_ud()
        Me.ud_gamepad_speed1 = New Calleza.my_ud()
        Me.ct_gamepad_help = New Calleza.my_colortext()
        Me.chk_gamepad = New Calleza.my_checkbox()
        Me.tab_controller_webcam = New Calleza.my_Tabpage()
        Me.edt_webcam_path = New Calleza.my_lbltext()
        Me.ct_webcam = New Calleza.my_colortext()
        Me.ud_webcam_shift_y = New Calleza.my_ud()
        Me.ud_webcam_shift_x = New Calleza.my_ud()
        Me.ud_border_bottom = New Calleza.my_ud()
        Me.ud_border_top = New Calleza.my_ud()
        Me.ud_border_right = New Calleza.my_ud()
        Me.ud_border_left = New Calleza.my_ud()
        Me.btn_search = New Calleza.my_button()
        Me.mainmenu.SuspendLayout()
        Me.mn2_edit.SuspendLayout()
        Me.Tabs.SuspendLayout()
        Me.tab_workspace.SuspendLayout()
        CType(Me.btn_stl_zero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_deselect_area, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_stl_select_area, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_drawing, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_toolpath, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_transform_flip_v, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_transform_flip_h, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_transform_rotate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_transform_stamp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_transform_tile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_ru, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_rm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_ro, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_mu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_mm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_mo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_lu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_lm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_align_lo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_transform_align, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_group_select, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_group_drill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_shape, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_rectangular, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_transform_scale, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_transform_move, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_thread, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_carve, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_point_find_center, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_point_intersection, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_point_auto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_complete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_manual, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_auto, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_right, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_direct, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_left, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_preview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_zero, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_code, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_text, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_circular_pocket, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_drill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_inside, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_outside, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_select, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_engraving, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Anzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_setup.SuspendLayout()
        Me.tab_einstellungen2.SuspendLayout()
        Me.tab_basics.SuspendLayout()
        Me.tab_programs.SuspendLayout()
        Me.tab_programs2.SuspendLayout()
        Me.tab_preset.SuspendLayout()
        CType(Me.btn_pp_save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_pp_open, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_texts.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.tab_prog_start.SuspendLayout()
        Me.tab_prog_end.SuspendLayout()
        Me.tab_operation_start.SuspendLayout()
        Me.tab_tool_change.SuspendLayout()
        Me.tab_laser.SuspendLayout()
        Me.tab_values.SuspendLayout()
        Me.tab_commands.SuspendLayout()
        Me.tab_formatting.SuspendLayout()
        Me.tab_controller.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.tab_controller_basics.SuspendLayout()
        CType(Me.btn_controller_restore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_cnc_save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_cnc_open, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl3.SuspendLayout()
        Me.tab_cnc_overview.SuspendLayout()
        Me.tab_cnc_installation.SuspendLayout()
        Me.tab_cnc_tuning.SuspendLayout()
        Me.grp_status.SuspendLayout()
        CType(Me.btn_apply, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_controller_spindle.SuspendLayout()
        Me.tab_controller_inputs.SuspendLayout()
        Me.tab_controller_softlimits.SuspendLayout()
        Me.tab_controller_tool_probe.SuspendLayout()
        Me.tab_controller_tastblock.SuspendLayout()
        Me.tab_controller_keyboard.SuspendLayout()
        CType(Me.pic_manual_move, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_controller_gamepad.SuspendLayout()
        Me.tab_controller_webcam.SuspendLayout()
        CType(Me.btn_search, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'mainmenu
        '
        Me.mainmenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_file, Me.mnu_edit, Me.mnu_view, Me.mnu_auto, Me.mnu_register, Me.mnu_help, Me.mnu_admin})
        Me.mainmenu.Location = New System.Drawing.Point(0, 0)
        Me.mainmenu.Name = "mainmenu"
        Me.mainmenu.Padding = New System.Windows.Forms.Padding(7, 2, 0, 2)
        Me.mainmenu.Size = New System.Drawing.Size(1264, 24)
        Me.mainmenu.TabIndex = 5
        '
        'mnu_file
        '
        Me.mnu_file._controltag = ""
        Me.mnu_file._sprachtag = "mnu_file"
        Me.mnu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_open, Me.mnu_insert, Me.mnu_update, Me.mnu_save_project, Me.mnu_save_project_as, Me.ToolStripSeparator1, Me.mnu_save_cnc, Me.mnu_machine, Me.mnu_machine_return})
        Me.mnu_file.Name = "mnu_file"
        Me.mnu_file.Size = New System.Drawing.Size(46, 20)
        Me.mnu_file.Text = "Datei"
        '
        'mnu_open
        '
        Me.mnu_open._controltag = "open"
        Me.mnu_open._sprachtag = "mnu_open"
        Me.mnu_open.Name = "mnu_open"
        Me.mnu_open.Size = New System.Drawing.Size(213, 22)
        Me.mnu_open.Text = "Öffnen"
        '
        'mnu_insert
        '
        Me.mnu_insert._controltag = "insert"
        Me.mnu_insert._sprachtag = "mnu_insert"
        Me.mnu_insert.Name = "mnu_insert"
        Me.mnu_insert.Size = New System.Drawing.Size(213, 22)
        Me.mnu_insert.Text = "Hinzufügen"
        '
        'mnu_update
        '
        Me.mnu_update._controltag = "update"
        Me.mnu_update._sprachtag = "mnu_update"
        Me.mnu_update.Name = "mnu_update"
        Me.mnu_update.Size = New System.Drawing.Size(213, 22)
        Me.mnu_update.Text = "Zeichnung aktualisieren"
        '
        'mnu_save_project
        '
        Me.mnu_save_project._controltag = "save"
        Me.mnu_save_project._sprachtag = "mnu_save_project"
        Me.mnu_save_project.Name = "mnu_save_project"
        Me.mnu_save_project.Size = New System.Drawing.Size(213, 22)
        Me.mnu_save_project.Text = "Projekt speichern"
        '
        'mnu_save_project_as
        '
        Me.mnu_save_project_as._controltag = "save as"
        Me.mnu_save_project_as._sprachtag = "mnu_save_project_as"
        Me.mnu_save_project_as.Name = "mnu_save_project_as"
        Me.mnu_save_project_as.Size = New System.Drawing.Size(213, 22)
        Me.mnu_save_project_as.Text = "Projekt speichern als"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(210, 6)
        '
        'mnu_save_cnc
        '
        Me.mnu_save_cnc._controltag = "save cnc"
        Me.mnu_save_cnc._sprachtag = "mnu_save_cnc"
        Me.mnu_save_cnc.Name = "mnu_save_cnc"
        Me.mnu_save_cnc.Size = New System.Drawing.Size(213, 22)
        Me.mnu_save_cnc.Text = "CNC Programm speichern"
        '
        'mnu_machine
        '
        Me.mnu_machine._controltag = "machine"
        Me.mnu_machine._sprachtag = "mnu_machine"
        Me.mnu_machine.Name = "mnu_machine"
        Me.mnu_machine.Size = New System.Drawing.Size(213, 22)
        Me.mnu_machine.Text = "Projekt fräsen"
        Me.mnu_machine.Visible = False
        '
        'mnu_machine_return
        '
        Me.mnu_machine_return._controltag = "return"
        Me.mnu_machine_return._sprachtag = "mnu_machine_return"
        Me.mnu_machine_return.Name = "mnu_machine_return"
        Me.mnu_machine_return.Size = New System.Drawing.Size(213, 22)
        Me.mnu_machine_return.Text = "Zum Projekt zurück"
        Me.mnu_machine_return.Visible = False
        '
        'mnu_edit
        '
        Me.mnu_edit._controltag = ""
        Me.mnu_edit._sprachtag = "mnu_edit"
        Me.mnu_edit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_copy, Me.mnu_paste, Me.ToolStripSeparator5, Me.mnu_delete, Me.mnu_sb1, Me.mnu_group, Me.mnu_ungroup, Me.ToolStripSeparator3, Me.mnu_items_ausblenden, Me.mnu_items_einblenden, Me.mnu_sb2, Me.mnu_order})
        Me.mnu_edit.Name = "mnu_edit"
        Me.mnu_edit.Size = New System.Drawing.Size(75, 20)
        Me.mnu_edit.Text = "Bearbeiten"
        '
        'mnu_copy
        '
        Me.mnu_copy._controltag = "copy"
        Me.mnu_copy._sprachtag = "mnu_copy"
        Me.mnu_copy.Name = "mnu_copy"
        Me.mnu_copy.Size = New System.Drawing.Size(214, 22)
        Me.mnu_copy.Text = "Kopieren"
        '
        'mnu_paste
        '
        Me.mnu_paste._controltag = "paste"
        Me.mnu_paste._sprachtag = "mnu_paste"
        Me.mnu_paste.Name = "mnu_paste"
        Me.mnu_paste.Size = New System.Drawing.Size(214, 22)
        Me.mnu_paste.Text = "Einfügen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(211, 6)
        '
        'mnu_delete
        '
        Me.mnu_delete._controltag = "delete"
        Me.mnu_delete._sprachtag = "mnu_delete"
        Me.mnu_delete.Name = "mnu_delete"
        Me.mnu_delete.ShortcutKeyDisplayString = ""
        Me.mnu_delete.Size = New System.Drawing.Size(214, 22)
        Me.mnu_delete.Text = "Löschen"
        '
        'mnu_sb1
        '
        Me.mnu_sb1.Name = "mnu_sb1"
        Me.mnu_sb1.Size = New System.Drawing.Size(211, 6)
        '
        'mnu_group
        '
        Me.mnu_group._controltag = "group"
        Me.mnu_group._sprachtag = "mnu_group"
        Me.mnu_group.Name = "mnu_group"
        Me.mnu_group.Size = New System.Drawing.Size(214, 22)
        Me.mnu_group.Text = "Gruppieren"
        '
        'mnu_ungroup
        '
        Me.mnu_ungroup._controltag = "ungroup"
        Me.mnu_ungroup._sprachtag = "mnu_ungroup"
        Me.mnu_ungroup.Name = "mnu_ungroup"
        Me.mnu_ungroup.Size = New System.Drawing.Size(214, 22)
        Me.mnu_ungroup.Text = "Gruppierung auflösen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(211, 6)
        '
        'mnu_items_ausblenden
        '
        Me.mnu_items_ausblenden._controltag = "items hide"
        Me.mnu_items_ausblenden._sprachtag = "mnu_items_ausblenden"
        Me.mnu_items_ausblenden.Name = "mnu_items_ausblenden"
        Me.mnu_items_ausblenden.Size = New System.Drawing.Size(214, 22)
        Me.mnu_items_ausblenden.Text = "Ausblenden"
        '
        'mnu_items_einblenden
        '
        Me.mnu_items_einblenden._controltag = "items show"
        Me.mnu_items_einblenden._sprachtag = "mnu_items_einblenden"
        Me.mnu_items_einblenden.Name = "mnu_items_einblenden"
        Me.mnu_items_einblenden.Size = New System.Drawing.Size(214, 22)
        Me.mnu_items_einblenden.Text = "Alle einblenden"
        '
        'mnu_sb2
        '
        Me.mnu_sb2.Name = "mnu_sb2"
        Me.mnu_sb2.Size = New System.Drawing.Size(211, 6)
        '
        'mnu_order
        '
        Me.mnu_order._controltag = "order"
        Me.mnu_order._sprachtag = "mnu_order"
        Me.mnu_order.Name = "mnu_order"
        Me.mnu_order.Size = New System.Drawing.Size(214, 22)
        Me.mnu_order.Text = "Fräsreihenfolge bearbeiten"
        '
        'mnu_view
        '
        Me.mnu_view._controltag = ""
        Me.mnu_view._sprachtag = "mnu_view"
        Me.mnu_view.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_zoom_in, Me.mnu_zoom_out, Me.mnu_grid, Me.mnu_work_area, Me.ToolStripSeparator8, Me.mnu_tool_list, Me.mnu_layer_list, Me.mnu_controller})
        Me.mnu_view.Name = "mnu_view"
        Me.mnu_view.Size = New System.Drawing.Size(59, 20)
        Me.mnu_view.Text = "Ansicht"
        '
        'mnu_zoom_in
        '
        Me.mnu_zoom_in._controltag = "zoom in"
        Me.mnu_zoom_in._sprachtag = "mnu_zoom_in"
        Me.mnu_zoom_in.Name = "mnu_zoom_in"
        Me.mnu_zoom_in.Size = New System.Drawing.Size(156, 22)
        Me.mnu_zoom_in.Text = "Vergrößern"
        '
        'mnu_zoom_out
        '
        Me.mnu_zoom_out._controltag = "zoom out"
        Me.mnu_zoom_out._sprachtag = "mnu_zoom_out"
        Me.mnu_zoom_out.Name = "mnu_zoom_out"
        Me.mnu_zoom_out.Size = New System.Drawing.Size(156, 22)
        Me.mnu_zoom_out.Text = "Verkleinern"
        '
        'mnu_grid
        '
        Me.mnu_grid._controltag = "grid"
        Me.mnu_grid._sprachtag = "mnu_grid"
        Me.mnu_grid.Name = "mnu_grid"
        Me.mnu_grid.Size = New System.Drawing.Size(156, 22)
        Me.mnu_grid.Text = "Raster"
        '
        'mnu_work_area
        '
        Me.mnu_work_area._controltag = "work area"
        Me.mnu_work_area._sprachtag = "mnu_work_area"
        Me.mnu_work_area.Name = "mnu_work_area"
        Me.mnu_work_area.Size = New System.Drawing.Size(156, 22)
        Me.mnu_work_area.Text = "Arbeitsbereich"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(153, 6)
        '
        'mnu_tool_list
        '
        Me.mnu_tool_list._controltag = "tool list"
        Me.mnu_tool_list._sprachtag = "mnu_tool_list"
        Me.mnu_tool_list.Name = "mnu_tool_list"
        Me.mnu_tool_list.Size = New System.Drawing.Size(156, 22)
        Me.mnu_tool_list.Text = "Werkzeugliste"
        '
        'mnu_layer_list
        '
        Me.mnu_layer_list._controltag = "layer list"
        Me.mnu_layer_list._sprachtag = "mnu_layer_list"
        Me.mnu_layer_list.Name = "mnu_layer_list"
        Me.mnu_layer_list.Size = New System.Drawing.Size(156, 22)
        Me.mnu_layer_list.Text = "Layerliste"
        '
        'mnu_controller
        '
        Me.mnu_controller._controltag = "controller"
        Me.mnu_controller._sprachtag = "mnu_controller"
        Me.mnu_controller.Name = "mnu_controller"
        Me.mnu_controller.Size = New System.Drawing.Size(156, 22)
        Me.mnu_controller.Text = "CNC Steuerung"
        '
        'mnu_auto
        '
        Me.mnu_auto._controltag = ""
        Me.mnu_auto._sprachtag = "mnu_auto"
        Me.mnu_auto.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_objects, Me.mnu_tabs, Me.mnu_overcut, Me.mnu_img_carve})
        Me.mnu_auto.Name = "mnu_auto"
        Me.mnu_auto.Size = New System.Drawing.Size(156, 20)
        Me.mnu_auto.Text = "Automatische Funktionen"
        '
        'mnu_objects
        '
        Me.mnu_objects._controltag = "objects"
        Me.mnu_objects._sprachtag = "mnu_objects"
        Me.mnu_objects.Name = "mnu_objects"
        Me.mnu_objects.Size = New System.Drawing.Size(198, 22)
        Me.mnu_objects.Text = "Fräsbahnen erzeugen"
        '
        'mnu_tabs
        '
        Me.mnu_tabs._controltag = "tabs"
        Me.mnu_tabs._sprachtag = "mnu_tabs"
        Me.mnu_tabs.Name = "mnu_tabs"
        Me.mnu_tabs.Size = New System.Drawing.Size(198, 22)
        Me.mnu_tabs.Text = "Anbindungen erzeugen"
        '
        'mnu_overcut
        '
        Me.mnu_overcut._controltag = "overcut"
        Me.mnu_overcut._sprachtag = "mnu_overcut"
        Me.mnu_overcut.Name = "mnu_overcut"
        Me.mnu_overcut.Size = New System.Drawing.Size(198, 22)
        Me.mnu_overcut.Text = "Freifräsungen erzeugen"
        '
        'mnu_img_carve
        '
        Me.mnu_img_carve._controltag = "img carve"
        Me.mnu_img_carve._sprachtag = "mnu_img_carve"
        Me.mnu_img_carve.Name = "mnu_img_carve"
        Me.mnu_img_carve.Size = New System.Drawing.Size(198, 22)
        Me.mnu_img_carve.Text = "Bild Carve"
        '
        'mnu_register
        '
        Me.mnu_register._controltag = "register"
        Me.mnu_register._sprachtag = "mnu_register"
        Me.mnu_register.Name = "mnu_register"
        Me.mnu_register.Size = New System.Drawing.Size(81, 20)
        Me.mnu_register.Text = "Registrieren"
        '
        'mnu_help
        '
        Me.mnu_help._controltag = "help"
        Me.mnu_help._sprachtag = "mnu_help"
        Me.mnu_help.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_help_overview, Me.mnu_help_videos})
        Me.mnu_help.Name = "mnu_help"
        Me.mnu_help.Size = New System.Drawing.Size(44, 20)
        Me.mnu_help.Text = "Hilfe"
        '
        'mnu_help_overview
        '
        Me.mnu_help_overview._controltag = "help overview"
        Me.mnu_help_overview._sprachtag = "mnu_help_overview"
        Me.mnu_help_overview.Name = "mnu_help_overview"
        Me.mnu_help_overview.Size = New System.Drawing.Size(124, 22)
        Me.mnu_help_overview.Text = "Übersicht"
        '
        'mnu_help_videos
        '
        Me.mnu_help_videos._controltag = "help videos"
        Me.mnu_help_videos._sprachtag = "mnu_help_videos"
        Me.mnu_help_videos.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_video_first_steps, Me.mnu_video_tool_list, Me.mnu_video_toolpath, Me.mnu_video_arrange, Me.mnu_video_carves, Me.mnu_video_text, Me.mnu_video_thread, Me.mnu_video_3d})
        Me.mnu_help_videos.Name = "mnu_help_videos"
        Me.mnu_help_videos.Size = New System.Drawing.Size(124, 22)
        Me.mnu_help_videos.Text = "Videos"
        '
        'mnu_video_first_steps
        '
        Me.mnu_video_first_steps._controltag = "video first steps"
        Me.mnu_video_first_steps._sprachtag = "mnu_video_first_steps"
        Me.mnu_video_first_steps.Name = "mnu_video_first_steps"
        Me.mnu_video_first_steps.Size = New System.Drawing.Size(199, 22)
        Me.mnu_video_first_steps.Text = "Erste Schritte"
        '
        'mnu_video_tool_list
        '
        Me.mnu_video_tool_list._controltag = ""
        Me.mnu_video_tool_list._sprachtag = "mnu_video_tool_list"
        Me.mnu_video_tool_list.Name = "mnu_video_tool_list"
        Me.mnu_video_tool_list.Size = New System.Drawing.Size(199, 22)
        Me.mnu_video_tool_list.Text = "Werkzeugliste"
        '
        'mnu_video_toolpath
        '
        Me.mnu_video_toolpath._controltag = ""
        Me.mnu_video_toolpath._sprachtag = "mnu_video_toolpath"
        Me.mnu_video_toolpath.Name = "mnu_video_toolpath"
        Me.mnu_video_toolpath.Size = New System.Drawing.Size(199, 22)
        Me.mnu_video_toolpath.Text = "Fräsbahn Eigenschaften"
        '
        'mnu_video_arrange
        '
        Me.mnu_video_arrange._controltag = "video arrange"
        Me.mnu_video_arrange._sprachtag = "mnu_video_arrange"
        Me.mnu_video_arrange.Name = "mnu_video_arrange"
        Me.mnu_video_arrange.Size = New System.Drawing.Size(199, 22)
        Me.mnu_video_arrange.Text = "Objekte anordnen"
        '
        'mnu_video_carves
        '
        Me.mnu_video_carves._controltag = "video carves"
        Me.mnu_video_carves._sprachtag = "mnu_video_carves"
        Me.mnu_video_carves.Name = "mnu_video_carves"
        Me.mnu_video_carves.Size = New System.Drawing.Size(199, 22)
        Me.mnu_video_carves.Text = "Carves"
        '
        'mnu_video_text
        '
        Me.mnu_video_text._controltag = "video text"
        Me.mnu_video_text._sprachtag = "mnu_video_text"
        Me.mnu_video_text.Name = "mnu_video_text"
        Me.mnu_video_text.Size = New System.Drawing.Size(199, 22)
        Me.mnu_video_text.Text = "Beschriftungen"
        '
        'mnu_video_thread
        '
        Me.mnu_video_thread._controltag = "video thread"
        Me.mnu_video_thread._sprachtag = "mnu_video_thread"
        Me.mnu_video_thread.Name = "mnu_video_thread"
        Me.mnu_video_thread.Size = New System.Drawing.Size(199, 22)
        Me.mnu_video_thread.Text = "Gewinde fräsen"
        '
        'mnu_video_3d
        '
        Me.mnu_video_3d._controltag = "video 3d"
        Me.mnu_video_3d._sprachtag = "mnu_video_3d"
        Me.mnu_video_3d.Name = "mnu_video_3d"
        Me.mnu_video_3d.Size = New System.Drawing.Size(199, 22)
        Me.mnu_video_3d.Text = "Erste Schritte 3D / STL"
        '
        'mnu_admin
        '
        Me.mnu_admin._controltag = ""
        Me.mnu_admin._sprachtag = "mnu_admin"
        Me.mnu_admin.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_count_code, Me.mnu_vektorrenderer, Me.SchriftEinlesenToolStripMenuItem, Me.SchriftExportierenToolStripMenuItem, Me.SpracheToolStripMenuItem})
        Me.mnu_admin.Name = "mnu_admin"
        Me.mnu_admin.Size = New System.Drawing.Size(55, 20)
        Me.mnu_admin.Text = "Admin"
        '
        'mnu_count_code
        '
        Me.mnu_count_code._controltag = "codecount"
        Me.mnu_count_code._sprachtag = "mnu_count_code"
        Me.mnu_count_code.Name = "mnu_count_code"
        Me.mnu_count_code.Size = New System.Drawing.Size(170, 22)
        Me.mnu_count_code.Text = "Codezeilen"
        '
        'mnu_vektorrenderer
        '
        Me.mnu_vektorrenderer._controltag = "vektorrenderer"
        Me.mnu_vektorrenderer._sprachtag = "mnu_vektorrenderer"
        Me.mnu_vektorrenderer.Name = "mnu_vektorrenderer"
        Me.mnu_vektorrenderer.Size = New System.Drawing.Size(170, 22)
        Me.mnu_vektorrenderer.Text = "Vektorrenderer"
        '
        'SchriftEinlesenToolStripMenuItem
        '
        Me.SchriftEinlesenToolStripMenuItem.Name = "SchriftEinlesenToolStripMenuItem"
        Me.SchriftEinlesenToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SchriftEinlesenToolStripMenuItem.Text = "Schrift einlesen"
        '
        'SchriftExportierenToolStripMenuItem
        '
        Me.SchriftExportierenToolStripMenuItem.Name = "SchriftExportierenToolStripMenuItem"
        Me.SchriftExportierenToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SchriftExportierenToolStripMenuItem.Text = "Schrift exportieren"
        '
        'SpracheToolStripMenuItem
        '
        Me.SpracheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_save_languagefile, Me.mnu_change_language_id, Me.mnu_delete_language_id})
        Me.SpracheToolStripMenuItem.Name = "SpracheToolStripMenuItem"
        Me.SpracheToolStripMenuItem.Size = New System.Drawing.Size(170, 22)
        Me.SpracheToolStripMenuItem.Text = "Sprache"
        '
        'mnu_save_languagefile
        '
        Me.mnu_save_languagefile.Name = "mnu_save_languagefile"
        Me.mnu_save_languagefile.Size = New System.Drawing.Size(185, 22)
        Me.mnu_save_languagefile.Text = "Exportieren"
        '
        'mnu_change_language_id
        '
        Me.mnu_change_language_id.Name = "mnu_change_language_id"
        Me.mnu_change_language_id.Size = New System.Drawing.Size(185, 22)
        Me.mnu_change_language_id.Text = "Eintrag umbenennen"
        '
        'mnu_delete_language_id
        '
        Me.mnu_delete_language_id.Name = "mnu_delete_language_id"
        Me.mnu_delete_language_id.Size = New System.Drawing.Size(185, 22)
        Me.mnu_delete_language_id.Text = "Eintrag löschen"
        '
        'mn2_edit
        '
        Me.mn2_edit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mn2_copy, Me.mn2_paste, Me.ToolStripSeparator7, Me.mn2_delete, Me.ToolStripSeparator2, Me.mn2_group, Me.mn2_ungroup, Me.ToolStripSeparator4, Me.mn2_items_ausblenden, Me.mn2_items_einblenden})
        Me.mn2_edit.Name = "Kontextmenü"
        Me.mn2_edit.Size = New System.Drawing.Size(190, 176)
        '
        'mn2_copy
        '
        Me.mn2_copy._controltag = "copy"
        Me.mn2_copy._sprachtag = "mnu_copy"
        Me.mn2_copy.Name = "mn2_copy"
        Me.mn2_copy.Size = New System.Drawing.Size(189, 22)
        Me.mn2_copy.Text = "Kopieren"
        '
        'mn2_paste
        '
        Me.mn2_paste._controltag = "paste"
        Me.mn2_paste._sprachtag = "mnu_paste"
        Me.mn2_paste.Name = "mn2_paste"
        Me.mn2_paste.Size = New System.Drawing.Size(189, 22)
        Me.mn2_paste.Text = "Einfügen"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(186, 6)
        '
        'mn2_delete
        '
        Me.mn2_delete._controltag = "delete"
        Me.mn2_delete._sprachtag = "mnu_delete"
        Me.mn2_delete.Name = "mn2_delete"
        Me.mn2_delete.Size = New System.Drawing.Size(189, 22)
        Me.mn2_delete.Text = "Löschen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(186, 6)
        '
        'mn2_group
        '
        Me.mn2_group._controltag = "group"
        Me.mn2_group._sprachtag = "mnu_group"
        Me.mn2_group.Name = "mn2_group"
        Me.mn2_group.Size = New System.Drawing.Size(189, 22)
        Me.mn2_group.Text = "Gruppieren"
        '
        'mn2_ungroup
        '
        Me.mn2_ungroup._controltag = "ungroup"
        Me.mn2_ungroup._sprachtag = "mnu_ungroup"
        Me.mn2_ungroup.Name = "mn2_ungroup"
        Me.mn2_ungroup.Size = New System.Drawing.Size(189, 22)
        Me.mn2_ungroup.Text = "Gruppierung auflösen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(186, 6)
        '
        'mn2_items_ausblenden
        '
        Me.mn2_items_ausblenden._controltag = "items hide"
        Me.mn2_items_ausblenden._sprachtag = "mnu_items_ausblenden"
        Me.mn2_items_ausblenden.Name = "mn2_items_ausblenden"
        Me.mn2_items_ausblenden.Size = New System.Drawing.Size(189, 22)
        Me.mn2_items_ausblenden.Text = "Ausblenden"
        '
        'mn2_items_einblenden
        '
        Me.mn2_items_einblenden._controltag = "items show"
        Me.mn2_items_einblenden._sprachtag = "mnu_items_einblenden"
        Me.mn2_items_einblenden.Name = "mn2_items_einblenden"
        Me.mn2_items_einblenden.Size = New System.Drawing.Size(189, 22)
        Me.mn2_items_einblenden.Text = "Einblenden"
        '
        'messagetimer
        '
        Me.messagetimer.Enabled = True
        Me.messagetimer.Interval = 333
        '
        'Tabs
        '
        Me.Tabs._controltag = ""
        Me.Tabs._sprachtag = ""
        Me.Tabs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tabs.Controls.Add(Me.tab_workspace)
        Me.Tabs.Controls.Add(Me.tab_setup)
        Me.Tabs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Tabs.Location = New System.Drawing.Point(0, 24)
        Me.Tabs.Name = "Tabs"
        Me.Tabs.SelectedIndex = 0
        Me.Tabs.Size = New System.Drawing.Size(1266, 659)
        Me.Tabs.SizeMode = System.Windows.Forms.TabSizeMode.FillToRight
        Me.Tabs.TabIndex = 61
        Me.Tabs.TabStop = False
        '
        'tab_workspace
        '
        Me.tab_workspace._controltag = ""
        Me.tab_workspace._sprachtag = ""
        Me.tab_workspace.BackColor = System.Drawing.Color.White
        Me.tab_workspace.Controls.Add(Me.btn_stl_zero)
        Me.tab_workspace.Controls.Add(Me.btn_stl_ok)
        Me.tab_workspace.Controls.Add(Me.btn_stl_deselect_area)
        Me.tab_workspace.Controls.Add(Me.btn_stl_select_area)
        Me.tab_workspace.Controls.Add(Me.btn_drawing)
        Me.tab_workspace.Controls.Add(Me.btn_toolpath)
        Me.tab_workspace.Controls.Add(Me.btn_transform_flip_v)
        Me.tab_workspace.Controls.Add(Me.btn_transform_flip_h)
        Me.tab_workspace.Controls.Add(Me.btn_transform_rotate)
        Me.tab_workspace.Controls.Add(Me.btn_transform_stamp)
        Me.tab_workspace.Controls.Add(Me.btn_transform_tile)
        Me.tab_workspace.Controls.Add(Me.btn_align_ru)
        Me.tab_workspace.Controls.Add(Me.btn_align_rm)
        Me.tab_workspace.Controls.Add(Me.btn_align_ro)
        Me.tab_workspace.Controls.Add(Me.btn_align_mu)
        Me.tab_workspace.Controls.Add(Me.btn_align_mm)
        Me.tab_workspace.Controls.Add(Me.btn_align_mo)
        Me.tab_workspace.Controls.Add(Me.btn_align_lu)
        Me.tab_workspace.Controls.Add(Me.btn_align_lm)
        Me.tab_workspace.Controls.Add(Me.btn_align_lo)
        Me.tab_workspace.Controls.Add(Me.btn_transform_align)
        Me.tab_workspace.Controls.Add(Me.btn_group_select)
        Me.tab_workspace.Controls.Add(Me.btn_group_drill)
        Me.tab_workspace.Controls.Add(Me.btn_shape)
        Me.tab_workspace.Controls.Add(Me.btn_rectangular)
        Me.tab_workspace.Controls.Add(Me.btn_transform_scale)
        Me.tab_workspace.Controls.Add(Me.btn_transform_move)
        Me.tab_workspace.Controls.Add(Me.btn_thread)
        Me.tab_workspace.Controls.Add(Me.btn_carve)
        Me.tab_workspace.Controls.Add(Me.btn_point_find_center)
        Me.tab_workspace.Controls.Add(Me.btn_point_intersection)
        Me.tab_workspace.Controls.Add(Me.btn_point_auto)
        Me.tab_workspace.Controls.Add(Me.btn_complete)
        Me.tab_workspace.Controls.Add(Me.btn_manual)
        Me.tab_workspace.Controls.Add(Me.btn_auto)
        Me.tab_workspace.Controls.Add(Me.btn_right)
        Me.tab_workspace.Controls.Add(Me.btn_direct)
        Me.tab_workspace.Controls.Add(Me.btn_left)
        Me.tab_workspace.Controls.Add(Me.btn_preview)
        Me.tab_workspace.Controls.Add(Me.btn_zero)
        Me.tab_workspace.Controls.Add(Me.btn_code)
        Me.tab_workspace.Controls.Add(Me.btn_text)
        Me.tab_workspace.Controls.Add(Me.btn_circular_pocket)
        Me.tab_workspace.Controls.Add(Me.btn_drill)
        Me.tab_workspace.Controls.Add(Me.btn_inside)
        Me.tab_workspace.Controls.Add(Me.btn_outside)
        Me.tab_workspace.Controls.Add(Me.btn_select)
        Me.tab_workspace.Controls.Add(Me.btn_engraving)
        Me.tab_workspace.Controls.Add(Me.Anzeige)
        Me.tab_workspace.Location = New System.Drawing.Point(4, 24)
        Me.tab_workspace.Name = "tab_workspace"
        Me.tab_workspace.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_workspace.Size = New System.Drawing.Size(1258, 631)
        Me.tab_workspace.TabIndex = 0
        Me.tab_workspace.Text = "Arbeitsplatz"
        '
        'btn_stl_zero
        '
        Me.btn_stl_zero._alternativtext = ""
        Me.btn_stl_zero._controltag = "zero"
        Me.btn_stl_zero._resourcefile = "img_nullpunkt"
        Me.btn_stl_zero._rotation = 0.0R
        Me.btn_stl_zero._sprachtag = "btn_stl_zero"
        Me.btn_stl_zero._tag2 = ""
        Me.btn_stl_zero.aktiv = False
        Me.btn_stl_zero.BackgroundImage = CType(resources.GetObject("btn_stl_zero.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_zero.Location = New System.Drawing.Point(85, 375)
        Me.btn_stl_zero.Name = "btn_stl_zero"
        Me.btn_stl_zero.Size = New System.Drawing.Size(80, 60)
        Me.btn_stl_zero.TabIndex = 1087
        Me.btn_stl_zero.TabStop = False
        '
        'btn_stl_ok
        '
        Me.btn_stl_ok._alternativtext = ""
        Me.btn_stl_ok._controltag = "stl ok"
        Me.btn_stl_ok._resourcefile = "img_stl_yes"
        Me.btn_stl_ok._rotation = 0.0R
        Me.btn_stl_ok._sprachtag = "btn_stl_ok"
        Me.btn_stl_ok._tag2 = ""
        Me.btn_stl_ok.aktiv = False
        Me.btn_stl_ok.BackgroundImage = CType(resources.GetObject("btn_stl_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_ok.Location = New System.Drawing.Point(85, 560)
        Me.btn_stl_ok.Name = "btn_stl_ok"
        Me.btn_stl_ok.Size = New System.Drawing.Size(80, 60)
        Me.btn_stl_ok.TabIndex = 1086
        Me.btn_stl_ok.TabStop = False
        '
        'btn_stl_deselect_area
        '
        Me.btn_stl_deselect_area._alternativtext = ""
        Me.btn_stl_deselect_area._controltag = "stl_deselect_area"
        Me.btn_stl_deselect_area._resourcefile = "img_insel"
        Me.btn_stl_deselect_area._rotation = 0.0R
        Me.btn_stl_deselect_area._sprachtag = "btn_stl_deselect_area"
        Me.btn_stl_deselect_area._tag2 = ""
        Me.btn_stl_deselect_area.aktiv = False
        Me.btn_stl_deselect_area.BackgroundImage = CType(resources.GetObject("btn_stl_deselect_area.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_deselect_area.Location = New System.Drawing.Point(85, 495)
        Me.btn_stl_deselect_area.Name = "btn_stl_deselect_area"
        Me.btn_stl_deselect_area.Size = New System.Drawing.Size(80, 60)
        Me.btn_stl_deselect_area.TabIndex = 1085
        Me.btn_stl_deselect_area.TabStop = False
        '
        'btn_stl_select_area
        '
        Me.btn_stl_select_area._alternativtext = ""
        Me.btn_stl_select_area._controltag = "stl_select_area"
        Me.btn_stl_select_area._resourcefile = "img_tasche"
        Me.btn_stl_select_area._rotation = 0.0R
        Me.btn_stl_select_area._sprachtag = "btn_stl_select_area"
        Me.btn_stl_select_area._tag2 = ""
        Me.btn_stl_select_area.aktiv = False
        Me.btn_stl_select_area.BackgroundImage = CType(resources.GetObject("btn_stl_select_area.BackgroundImage"), System.Drawing.Image)
        Me.btn_stl_select_area.Location = New System.Drawing.Point(85, 435)
        Me.btn_stl_select_area.Name = "btn_stl_select_area"
        Me.btn_stl_select_area.Size = New System.Drawing.Size(80, 60)
        Me.btn_stl_select_area.TabIndex = 1084
        Me.btn_stl_select_area.TabStop = False
        '
        'btn_drawing
        '
        Me.btn_drawing._alternativtext = ""
        Me.btn_drawing._controltag = "drawing"
        Me.btn_drawing._resourcefile = "img_drawing"
        Me.btn_drawing._rotation = 0.0R
        Me.btn_drawing._sprachtag = "btn_drawing"
        Me.btn_drawing._tag2 = ""
        Me.btn_drawing.aktiv = False
        Me.btn_drawing.BackgroundImage = CType(resources.GetObject("btn_drawing.BackgroundImage"), System.Drawing.Image)
        Me.btn_drawing.Location = New System.Drawing.Point(330, 259)
        Me.btn_drawing.Name = "btn_drawing"
        Me.btn_drawing.Size = New System.Drawing.Size(60, 60)
        Me.btn_drawing.TabIndex = 538
        Me.btn_drawing.TabStop = False
        Me.btn_drawing.Visible = False
        '
        'btn_toolpath
        '
        Me.btn_toolpath._alternativtext = ""
        Me.btn_toolpath._controltag = "toolpath"
        Me.btn_toolpath._resourcefile = "img_toolpath"
        Me.btn_toolpath._rotation = 0.0R
        Me.btn_toolpath._sprachtag = "btn_toolpath"
        Me.btn_toolpath._tag2 = ""
        Me.btn_toolpath.aktiv = False
        Me.btn_toolpath.BackgroundImage = CType(resources.GetObject("btn_toolpath.BackgroundImage"), System.Drawing.Image)
        Me.btn_toolpath.Location = New System.Drawing.Point(330, 195)
        Me.btn_toolpath.Name = "btn_toolpath"
        Me.btn_toolpath.Size = New System.Drawing.Size(60, 60)
        Me.btn_toolpath.TabIndex = 537
        Me.btn_toolpath.TabStop = False
        Me.btn_toolpath.Visible = False
        '
        'btn_transform_flip_v
        '
        Me.btn_transform_flip_v._alternativtext = ""
        Me.btn_transform_flip_v._controltag = "transform_flip_v"
        Me.btn_transform_flip_v._resourcefile = "img_mirror_v"
        Me.btn_transform_flip_v._rotation = 0.0R
        Me.btn_transform_flip_v._sprachtag = "btn_transform_flip_v"
        Me.btn_transform_flip_v._tag2 = ""
        Me.btn_transform_flip_v.aktiv = False
        Me.btn_transform_flip_v.BackgroundImage = CType(resources.GetObject("btn_transform_flip_v.BackgroundImage"), System.Drawing.Image)
        Me.btn_transform_flip_v.Location = New System.Drawing.Point(170, 260)
        Me.btn_transform_flip_v.Name = "btn_transform_flip_v"
        Me.btn_transform_flip_v.Size = New System.Drawing.Size(80, 60)
        Me.btn_transform_flip_v.TabIndex = 536
        Me.btn_transform_flip_v.TabStop = False
        Me.btn_transform_flip_v.Visible = False
        '
        'btn_transform_flip_h
        '
        Me.btn_transform_flip_h._alternativtext = ""
        Me.btn_transform_flip_h._controltag = "transform_flip_h"
        Me.btn_transform_flip_h._resourcefile = "img_mirror_h"
        Me.btn_transform_flip_h._rotation = 0.0R
        Me.btn_transform_flip_h._sprachtag = "btn_transform_flip_h"
        Me.btn_transform_flip_h._tag2 = ""
        Me.btn_transform_flip_h.aktiv = False
        Me.btn_transform_flip_h.BackgroundImage = CType(resources.GetObject("btn_transform_flip_h.BackgroundImage"), System.Drawing.Image)
        Me.btn_transform_flip_h.Location = New System.Drawing.Point(170, 195)
        Me.btn_transform_flip_h.Name = "btn_transform_flip_h"
        Me.btn_transform_flip_h.Size = New System.Drawing.Size(80, 60)
        Me.btn_transform_flip_h.TabIndex = 535
        Me.btn_transform_flip_h.TabStop = False
        Me.btn_transform_flip_h.Visible = False
        '
        'btn_transform_rotate
        '
        Me.btn_transform_rotate._alternativtext = ""
        Me.btn_transform_rotate._controltag = "transform_rotate"
        Me.btn_transform_rotate._resourcefile = "img_turn"
        Me.btn_transform_rotate._rotation = 0.0R
        Me.btn_transform_rotate._sprachtag = "btn_transform_rotate"
        Me.btn_transform_rotate._tag2 = ""
        Me.btn_transform_rotate.aktiv = False
        Me.btn_transform_rotate.BackgroundImage = CType(resources.GetObject("btn_transform_rotate.BackgroundImage"), System.Drawing.Image)
        Me.btn_transform_rotate.Location = New System.Drawing.Point(170, 130)
        Me.btn_transform_rotate.Name = "btn_transform_rotate"
        Me.btn_transform_rotate.Size = New System.Drawing.Size(80, 60)
        Me.btn_transform_rotate.TabIndex = 534
        Me.btn_transform_rotate.TabStop = False
        Me.btn_transform_rotate.Visible = False
        '
        'btn_transform_stamp
        '
        Me.btn_transform_stamp._alternativtext = ""
        Me.btn_transform_stamp._controltag = "transform_stamp"
        Me.btn_transform_stamp._resourcefile = "img_stempel"
        Me.btn_transform_stamp._rotation = 0.0R
        Me.btn_transform_stamp._sprachtag = "btn_transform_stamp"
        Me.btn_transform_stamp._tag2 = ""
        Me.btn_transform_stamp.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.btn_transform_stamp.aktiv = False
        Me.btn_transform_stamp.BackgroundImage = CType(resources.GetObject("btn_transform_stamp.BackgroundImage"), System.Drawing.Image)
        Me.btn_transform_stamp.Location = New System.Drawing.Point(170, 520)
        Me.btn_transform_stamp.Name = "btn_transform_stamp"
        Me.btn_transform_stamp.Size = New System.Drawing.Size(80, 60)
        Me.btn_transform_stamp.TabIndex = 533
        Me.btn_transform_stamp.TabStop = False
        Me.btn_transform_stamp.Visible = False
        '
        'btn_transform_tile
        '
        Me.btn_transform_tile._alternativtext = ""
        Me.btn_transform_tile._controltag = "transform_tile"
        Me.btn_transform_tile._resourcefile = "img_tile"
        Me.btn_transform_tile._rotation = 0.0R
        Me.btn_transform_tile._sprachtag = "btn_transform_tile"
        Me.btn_transform_tile._tag2 = ""
        Me.btn_transform_tile.aktiv = False
        Me.btn_transform_tile.BackgroundImage = CType(resources.GetObject("btn_transform_tile.BackgroundImage"), System.Drawing.Image)
        Me.btn_transform_tile.Location = New System.Drawing.Point(170, 455)
        Me.btn_transform_tile.Name = "btn_transform_tile"
        Me.btn_transform_tile.Size = New System.Drawing.Size(80, 60)
        Me.btn_transform_tile.TabIndex = 530
        Me.btn_transform_tile.TabStop = False
        Me.btn_transform_tile.Visible = False
        '
        'btn_align_ru
        '
        Me.btn_align_ru._alternativtext = ""
        Me.btn_align_ru._controltag = "ru"
        Me.btn_align_ru._resourcefile = "img_align_corner"
        Me.btn_align_ru._rotation = 270.0R
        Me.btn_align_ru._sprachtag = "btn_align_ru"
        Me.btn_align_ru._tag2 = ""
        Me.btn_align_ru.aktiv = False
        Me.btn_align_ru.BackgroundImage = CType(resources.GetObject("btn_align_ru.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_ru.Location = New System.Drawing.Point(580, 125)
        Me.btn_align_ru.Name = "btn_align_ru"
        Me.btn_align_ru.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_ru.TabIndex = 525
        Me.btn_align_ru.TabStop = False
        Me.btn_align_ru.Visible = False
        '
        'btn_align_rm
        '
        Me.btn_align_rm._alternativtext = ""
        Me.btn_align_rm._controltag = "rm"
        Me.btn_align_rm._resourcefile = "img_align_edge"
        Me.btn_align_rm._rotation = 270.0R
        Me.btn_align_rm._sprachtag = "btn_align_rm"
        Me.btn_align_rm._tag2 = ""
        Me.btn_align_rm.aktiv = False
        Me.btn_align_rm.BackgroundImage = CType(resources.GetObject("btn_align_rm.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_rm.Location = New System.Drawing.Point(580, 65)
        Me.btn_align_rm.Name = "btn_align_rm"
        Me.btn_align_rm.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_rm.TabIndex = 524
        Me.btn_align_rm.TabStop = False
        Me.btn_align_rm.Visible = False
        '
        'btn_align_ro
        '
        Me.btn_align_ro._alternativtext = ""
        Me.btn_align_ro._controltag = "ro"
        Me.btn_align_ro._resourcefile = "img_align_corner"
        Me.btn_align_ro._rotation = 0.0R
        Me.btn_align_ro._sprachtag = "btn_align_ro"
        Me.btn_align_ro._tag2 = ""
        Me.btn_align_ro.aktiv = False
        Me.btn_align_ro.BackgroundImage = CType(resources.GetObject("btn_align_ro.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_ro.Location = New System.Drawing.Point(580, 5)
        Me.btn_align_ro.Name = "btn_align_ro"
        Me.btn_align_ro.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_ro.TabIndex = 523
        Me.btn_align_ro.TabStop = False
        Me.btn_align_ro.Visible = False
        '
        'btn_align_mu
        '
        Me.btn_align_mu._alternativtext = ""
        Me.btn_align_mu._controltag = "mu"
        Me.btn_align_mu._resourcefile = "img_align_edge"
        Me.btn_align_mu._rotation = 180.0R
        Me.btn_align_mu._sprachtag = "btn_align_mu"
        Me.btn_align_mu._tag2 = ""
        Me.btn_align_mu.aktiv = False
        Me.btn_align_mu.BackgroundImage = CType(resources.GetObject("btn_align_mu.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_mu.Location = New System.Drawing.Point(515, 125)
        Me.btn_align_mu.Name = "btn_align_mu"
        Me.btn_align_mu.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_mu.TabIndex = 522
        Me.btn_align_mu.TabStop = False
        Me.btn_align_mu.Visible = False
        '
        'btn_align_mm
        '
        Me.btn_align_mm._alternativtext = ""
        Me.btn_align_mm._controltag = "mm"
        Me.btn_align_mm._resourcefile = "img_align_center"
        Me.btn_align_mm._rotation = 0.0R
        Me.btn_align_mm._sprachtag = "btn_align_mm"
        Me.btn_align_mm._tag2 = ""
        Me.btn_align_mm.aktiv = False
        Me.btn_align_mm.BackgroundImage = CType(resources.GetObject("btn_align_mm.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_mm.Location = New System.Drawing.Point(515, 65)
        Me.btn_align_mm.Name = "btn_align_mm"
        Me.btn_align_mm.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_mm.TabIndex = 521
        Me.btn_align_mm.TabStop = False
        Me.btn_align_mm.Visible = False
        '
        'btn_align_mo
        '
        Me.btn_align_mo._alternativtext = ""
        Me.btn_align_mo._controltag = "mo"
        Me.btn_align_mo._resourcefile = "img_align_edge"
        Me.btn_align_mo._rotation = 0.0R
        Me.btn_align_mo._sprachtag = "btn_align_mo"
        Me.btn_align_mo._tag2 = ""
        Me.btn_align_mo.aktiv = False
        Me.btn_align_mo.BackgroundImage = CType(resources.GetObject("btn_align_mo.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_mo.Location = New System.Drawing.Point(515, 5)
        Me.btn_align_mo.Name = "btn_align_mo"
        Me.btn_align_mo.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_mo.TabIndex = 520
        Me.btn_align_mo.TabStop = False
        Me.btn_align_mo.Visible = False
        '
        'btn_align_lu
        '
        Me.btn_align_lu._alternativtext = ""
        Me.btn_align_lu._controltag = "lu"
        Me.btn_align_lu._resourcefile = "img_align_corner"
        Me.btn_align_lu._rotation = 180.0R
        Me.btn_align_lu._sprachtag = "btn_align_lu"
        Me.btn_align_lu._tag2 = ""
        Me.btn_align_lu.aktiv = False
        Me.btn_align_lu.BackgroundImage = CType(resources.GetObject("btn_align_lu.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_lu.Location = New System.Drawing.Point(450, 125)
        Me.btn_align_lu.Name = "btn_align_lu"
        Me.btn_align_lu.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_lu.TabIndex = 519
        Me.btn_align_lu.TabStop = False
        Me.btn_align_lu.Visible = False
        '
        'btn_align_lm
        '
        Me.btn_align_lm._alternativtext = ""
        Me.btn_align_lm._controltag = "lm"
        Me.btn_align_lm._resourcefile = "img_align_edge"
        Me.btn_align_lm._rotation = 90.0R
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub

End Class
