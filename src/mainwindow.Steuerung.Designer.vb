Partial Class mainwindow
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainwindow))
        Me.ud_steps_rev_z._reihenfolgefeld = False
        Me.ud_steps_rev_z._sprachtag = ""
        Me.ud_steps_rev_z._standard = 1600.0R
        Me.ud_steps_rev_z._textboxgröße = 100
        Me.ud_steps_rev_z._unit = Calleza.units.einheit.int
        Me.ud_steps_rev_z._use_steps = True
        Me.ud_steps_rev_z.BackColor = System.Drawing.Color.White
        Me.ud_steps_rev_z.Location = New System.Drawing.Point(430, 110)
        Me.ud_steps_rev_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_steps_rev_z.Name = "ud_steps_rev_z"
        Me.ud_steps_rev_z.Size = New System.Drawing.Size(120, 25)
        Me.ud_steps_rev_z.TabIndex = 3032
        '
        'My_Label2
        '
        Me.My_Label2._sprachtag = "lbl_y"
        Me.My_Label2.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.My_Label2.Location = New System.Drawing.Point(305, 85)
        Me.My_Label2.Name = "My_Label2"
        Me.My_Label2.Size = New System.Drawing.Size(120, 25)
        Me.My_Label2.TabIndex = 1072
        Me.My_Label2.Text = "Y:"
        Me.My_Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'My_Label3
        '
        Me.My_Label3._sprachtag = "lbl_x"
        Me.My_Label3.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.My_Label3.Location = New System.Drawing.Point(180, 85)
        Me.My_Label3.Name = "My_Label3"
        Me.My_Label3.Size = New System.Drawing.Size(120, 25)
        Me.My_Label3.TabIndex = 1071
        Me.My_Label3.Text = "X:"
        Me.My_Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ud_distance_rev_y
        '
        Me.ud_distance_rev_y._automatik = False
        Me.ud_distance_rev_y._controltag = "distance rev"
        Me.ud_distance_rev_y._increase = -1.0R
        Me.ud_distance_rev_y._max = 100.0R
        Me.ud_distance_rev_y._min = 0.1R
        Me.ud_distance_rev_y._reihenfolgefeld = False
        Me.ud_distance_rev_y._sprachtag = ""
        Me.ud_distance_rev_y._standard = 5.0R
        Me.ud_distance_rev_y._textboxgröße = 100
        Me.ud_distance_rev_y._unit = Calleza.units.einheit.length
        Me.ud_distance_rev_y._use_steps = True
        Me.ud_distance_rev_y.BackColor = System.Drawing.Color.White
        Me.ud_distance_rev_y.Location = New System.Drawing.Point(305, 135)
        Me.ud_distance_rev_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_distance_rev_y.Name = "ud_distance_rev_y"
        Me.ud_distance_rev_y.Size = New System.Drawing.Size(120, 25)
        Me.ud_distance_rev_y.TabIndex = 3041
        '
        'ud_distance_rev_z
        '
        Me.ud_distance_rev_z._automatik = False
        Me.ud_distance_rev_z._controltag = "distance rev"
        Me.ud_distance_rev_z._increase = -1.0R
        Me.ud_distance_rev_z._max = 100.0R
        Me.ud_distance_rev_z._min = 0.1R
        Me.ud_distance_rev_z._reihenfolgefeld = False
        Me.ud_distance_rev_z._sprachtag = ""
        Me.ud_distance_rev_z._standard = 5.0R
        Me.ud_distance_rev_z._textboxgröße = 100
        Me.ud_distance_rev_z._unit = Calleza.units.einheit.length
        Me.ud_distance_rev_z._use_steps = True
        Me.ud_distance_rev_z.BackColor = System.Drawing.Color.White
        Me.ud_distance_rev_z.Location = New System.Drawing.Point(430, 135)
        Me.ud_distance_rev_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_distance_rev_z.Name = "ud_distance_rev_z"
        Me.ud_distance_rev_z.Size = New System.Drawing.Size(120, 25)
        Me.ud_distance_rev_z.TabIndex = 3042
        '
        'ud_steps_rev_y
        '
        Me.ud_steps_rev_y._automatik = False
        Me.ud_steps_rev_y._controltag = "steps_rev"
        Me.ud_steps_rev_y._increase = -1.0R
        Me.ud_steps_rev_y._max = 100000.0R
        Me.ud_steps_rev_y._min = 1.0R
        Me.ud_steps_rev_y._reihenfolgefeld = False
        Me.ud_steps_rev_y._sprachtag = ""
        Me.ud_steps_rev_y._standard = 1600.0R
        Me.ud_steps_rev_y._textboxgröße = 100
        Me.ud_steps_rev_y._unit = Calleza.units.einheit.int
        Me.ud_steps_rev_y._use_steps = True
        Me.ud_steps_rev_y.BackColor = System.Drawing.Color.White
        Me.ud_steps_rev_y.Location = New System.Drawing.Point(305, 110)
        Me.ud_steps_rev_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_steps_rev_y.Name = "ud_steps_rev_y"
        Me.ud_steps_rev_y.Size = New System.Drawing.Size(120, 25)
        Me.ud_steps_rev_y.TabIndex = 3031
        '
        'btn_cnc_save
        '
        Me.btn_cnc_save._alternativtext = ""
        Me.btn_cnc_save._controltag = "save"
        Me.btn_cnc_save._resourcefile = ""
        Me.btn_cnc_save._rotation = 0.0R
        Me.btn_cnc_save._sprachtag = "btn_cnc_save"
        Me.btn_cnc_save._tag2 = ""
        Me.btn_cnc_save.aktiv = False
        Me.btn_cnc_save.BackgroundImage = CType(resources.GetObject("btn_cnc_save.BackgroundImage"), System.Drawing.Image)
        Me.btn_cnc_save.Location = New System.Drawing.Point(360, 310)
        Me.btn_cnc_save.Name = "btn_cnc_save"
        Me.btn_cnc_save.Size = New System.Drawing.Size(185, 30)
        Me.btn_cnc_save.TabIndex = 1064
        Me.btn_cnc_save.TabStop = False
        '
        'btn_cnc_open
        '
        Me.btn_cnc_open._alternativtext = ""
        Me.btn_cnc_open._controltag = "open"
        Me.btn_cnc_open._resourcefile = ""
        Me.btn_cnc_open._rotation = 0.0R
        Me.btn_cnc_open._sprachtag = "btn_cnc_open"
        Me.btn_cnc_open._tag2 = ""
        Me.btn_cnc_open.aktiv = False
        Me.btn_cnc_open.BackgroundImage = CType(resources.GetObject("btn_cnc_open.BackgroundImage"), System.Drawing.Image)
        Me.btn_cnc_open.Location = New System.Drawing.Point(360, 275)
        Me.btn_cnc_open.Name = "btn_cnc_open"
        Me.btn_cnc_open.Size = New System.Drawing.Size(185, 30)
        Me.btn_cnc_open.TabIndex = 1063
        Me.btn_cnc_open.TabStop = False
        '
        'lst_controller_preset
        '
        Me.lst_controller_preset._controltag = "controller preset"
        Me.lst_controller_preset._sprachtag = "lst_controller_preset"
        Me.lst_controller_preset._textboxsize = 355
        Me.lst_controller_preset._typ = Calleza.my_dropdown.e_dropdown.regular
        Me.lst_controller_preset.BackColor = System.Drawing.Color.White
        Me.lst_controller_preset.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_controller_preset.Location = New System.Drawing.Point(5, 5)
        Me.lst_controller_preset.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_controller_preset.Name = "lst_controller_preset"
        Me.lst_controller_preset.Size = New System.Drawing.Size(545, 21)
        Me.lst_controller_preset.TabIndex = 3000
        Me.lst_controller_preset.TabStop = False
        '
        'TabControl3
        '
        Me.TabControl3._controltag = ""
        Me.TabControl3._sprachtag = ""
        Me.TabControl3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TabControl3.Controls.Add(Me.tab_cnc_overview)
        Me.TabControl3.Controls.Add(Me.tab_cnc_installation)
        Me.TabControl3.Controls.Add(Me.tab_cnc_tuning)
        Me.TabControl3.Location = New System.Drawing.Point(550, 5)
        Me.TabControl3.Name = "TabControl3"
        Me.TabControl3.SelectedIndex = 0
        Me.TabControl3.Size = New System.Drawing.Size(675, 560)
        Me.TabControl3.TabIndex = 1065
        Me.TabControl3.TabStop = False
        '
        'tab_cnc_overview
        '
        Me.tab_cnc_overview._controltag = ""
        Me.tab_cnc_overview._sprachtag = ""
        Me.tab_cnc_overview.Controls.Add(Me.ct_cnc_overview)
        Me.tab_cnc_overview.Location = New System.Drawing.Point(4, 24)
        Me.tab_cnc_overview.Name = "tab_cnc_overview"
        Me.tab_cnc_overview.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_cnc_overview.Size = New System.Drawing.Size(667, 532)
        Me.tab_cnc_overview.TabIndex = 0
        Me.tab_cnc_overview.Text = "Übersicht"
        Me.tab_cnc_overview.UseVisualStyleBackColor = True
        '
        'ct_cnc_overview
        '
        Me.ct_cnc_overview._controltag = ""
        Me.ct_cnc_overview._document = ""
        Me.ct_cnc_overview._sprachtag = ""
        Me.ct_cnc_overview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ct_cnc_overview.BackColor = System.Drawing.Color.White
        Me.ct_cnc_overview.has_scrollbar = True
        Me.ct_cnc_overview.Location = New System.Drawing.Point(4, 5)
        Me.ct_cnc_overview.Name = "ct_cnc_overview"
        Me.ct_cnc_overview.Size = New System.Drawing.Size(660, 525)
        Me.ct_cnc_overview.TabIndex = 1087
        '
        'tab_cnc_installation
        '
        Me.tab_cnc_installation._controltag = ""
        Me.tab_cnc_installation._sprachtag = ""
        Me.tab_cnc_installation.Controls.Add(Me.ct_cnc_installation)
        Me.tab_cnc_installation.Location = New System.Drawing.Point(4, 22)
        Me.tab_cnc_installation.Name = "tab_cnc_installation"
        Me.tab_cnc_installation.Size = New System.Drawing.Size(667, 534)
        Me.tab_cnc_installation.TabIndex = 2
        Me.tab_cnc_installation.Text = "Installation"
        Me.tab_cnc_installation.UseVisualStyleBackColor = True
        '
        'ct_cnc_installation
        '
        Me.ct_cnc_installation._controltag = ""
        Me.ct_cnc_installation._document = ""
        Me.ct_cnc_installation._sprachtag = "tab_cnc_installation_tip"
        Me.ct_cnc_installation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ct_cnc_installation.BackColor = System.Drawing.Color.White
        Me.ct_cnc_installation.has_scrollbar = True
        Me.ct_cnc_installation.Location = New System.Drawing.Point(5, 5)
        Me.ct_cnc_installation.Name = "ct_cnc_installation"
        Me.ct_cnc_installation.Size = New System.Drawing.Size(660, 527)
        Me.ct_cnc_installation.TabIndex = 1086
        '
        'tab_cnc_tuning
        '
        Me.tab_cnc_tuning._controltag = ""
        Me.tab_cnc_tuning._sprachtag = ""
        Me.tab_cnc_tuning.Controls.Add(Me.ct_cnc_tuning)
        Me.tab_cnc_tuning.Location = New System.Drawing.Point(4, 22)
        Me.tab_cnc_tuning.Name = "tab_cnc_tuning"
        Me.tab_cnc_tuning.Size = New System.Drawing.Size(667, 534)
        Me.tab_cnc_tuning.TabIndex = 3
        Me.tab_cnc_tuning.Text = "Feintuning"
        Me.tab_cnc_tuning.UseVisualStyleBackColor = True
        '
        'ct_cnc_tuning
        '
        Me.ct_cnc_tuning._controltag = ""
        Me.ct_cnc_tuning._document = ""
        Me.ct_cnc_tuning._sprachtag = "tab_cnc_tuning_tip"
        Me.ct_cnc_tuning.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ct_cnc_tuning.BackColor = System.Drawing.Color.White
        Me.ct_cnc_tuning.has_scrollbar = True
        Me.ct_cnc_tuning.Location = New System.Drawing.Point(4, 5)
        Me.ct_cnc_tuning.Name = "ct_cnc_tuning"
        Me.ct_cnc_tuning.Size = New System.Drawing.Size(660, 526)
        Me.ct_cnc_tuning.TabIndex = 1087
        '
        'grp_status
        '
        Me.grp_status._controltag = ""
        Me.grp_status._sprachtag = ""
        Me.grp_status.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.grp_status.Controls.Add(Me.ct_cncstatus)
        Me.grp_status.Location = New System.Drawing.Point(3, 345)
        Me.grp_status.Name = "grp_status"
        Me.grp_status.Size = New System.Drawing.Size(542, 218)
        Me.grp_status.TabIndex = 1064
        Me.grp_status.TabStop = False
        Me.grp_status.Text = "Status der Steuerung:"
        '
        'ct_cncstatus
        '
        Me.ct_cncstatus._controltag = ""
        Me.ct_cncstatus._document = ""
        Me.ct_cncstatus._sprachtag = ""
        Me.ct_cncstatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ct_cncstatus.BackColor = System.Drawing.Color.White
        Me.ct_cncstatus.has_scrollbar = False
        Me.ct_cncstatus.Location = New System.Drawing.Point(6, 20)
        Me.ct_cncstatus.Name = "ct_cncstatus"
        Me.ct_cncstatus.Size = New System.Drawing.Size(529, 195)
        Me.ct_cncstatus.TabIndex = 1062
        '
        'lst_ports
        '
        Me.lst_ports._controltag = "ports"
        Me.lst_ports._sprachtag = "lst_ports"
        Me.lst_ports._textboxsize = 355
        Me.lst_ports._typ = Calleza.my_dropdown.e_dropdown.regular
        Me.lst_ports.BackColor = System.Drawing.Color.White
        Me.lst_ports.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_ports.Location = New System.Drawing.Point(5, 30)
        Me.lst_ports.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_ports.Name = "lst_ports"
        Me.lst_ports.Size = New System.Drawing.Size(545, 21)
        Me.lst_ports.TabIndex = 3010
        Me.lst_ports.TabStop = False
        '
        'ud_steps_rev_x
        '
        Me.ud_steps_rev_x._automatik = False
        Me.ud_steps_rev_x._controltag = "steps_rev"
        Me.ud_steps_rev_x._increase = -1.0R
        Me.ud_steps_rev_x._max = 100000.0R
        Me.ud_steps_rev_x._min = 1.0R
        Me.ud_steps_rev_x._reihenfolgefeld = False
        Me.ud_steps_rev_x._sprachtag = ""
        Me.ud_steps_rev_x._standard = 1600.0R
        Me.ud_steps_rev_x._textboxgröße = 100
        Me.ud_steps_rev_x._unit = Calleza.units.einheit.int
        Me.ud_steps_rev_x._use_steps = True
        Me.ud_steps_rev_x.BackColor = System.Drawing.Color.White
        Me.ud_steps_rev_x.Location = New System.Drawing.Point(180, 110)
        Me.ud_steps_rev_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_steps_rev_x.Name = "ud_steps_rev_x"
        Me.ud_steps_rev_x.Size = New System.Drawing.Size(120, 25)
        Me.ud_steps_rev_x.TabIndex = 3030
        '
        'ud_distance_rev_x
        '
        Me.ud_distance_rev_x._automatik = False
        Me.ud_distance_rev_x._controltag = "distance rev"
        Me.ud_distance_rev_x._increase = -1.0R
        Me.ud_distance_rev_x._max = 100.0R
        Me.ud_distance_rev_x._min = 0.10000000149011612R
        Me.ud_distance_rev_x._reihenfolgefeld = False
        Me.ud_distance_rev_x._sprachtag = ""
        Me.ud_distance_rev_x._standard = 5.0R
        Me.ud_distance_rev_x._textboxgröße = 100
        Me.ud_distance_rev_x._unit = Calleza.units.einheit.length
        Me.ud_distance_rev_x._use_steps = True
        Me.ud_distance_rev_x.BackColor = System.Drawing.Color.White
        Me.ud_distance_rev_x.Location = New System.Drawing.Point(180, 135)
        Me.ud_distance_rev_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_distance_rev_x.Name = "ud_distance_rev_x"
        Me.ud_distance_rev_x.Size = New System.Drawing.Size(120, 25)
        Me.ud_distance_rev_x.TabIndex = 3040
        '
        'btn_apply
        '
        Me.btn_apply._alternativtext = ""
        Me.btn_apply._controltag = "apply"
        Me.btn_apply._resourcefile = "img_reset"
        Me.btn_apply._rotation = 0.0R
        Me.btn_apply._sprachtag = "btn_apply"
        Me.btn_apply._tag2 = ""
        Me.btn_apply.aktiv = False
        Me.btn_apply.BackgroundImage = CType(resources.GetObject("btn_apply.BackgroundImage"), System.Drawing.Image)
        Me.btn_apply.Location = New System.Drawing.Point(5, 310)
        Me.btn_apply.Name = "btn_apply"
        Me.btn_apply.Size = New System.Drawing.Size(295, 30)
        Me.btn_apply.TabIndex = 494
        Me.btn_apply.TabStop = False
        '
        'ud_acceleration_distance
        '
        Me.ud_acceleration_distance._automatik = False
        Me.ud_acceleration_distance._controltag = "acceleration distance"
        Me.ud_acceleration_distance._increase = -1.0R
        Me.ud_acceleration_distance._max = 1000.0R
        Me.ud_acceleration_distance._min = 0.10000000149011612R
        Me.ud_acceleration_distance._reihenfolgefeld = False
        Me.ud_acceleration_distance._sprachtag = "ud_acceleration_distance"
        Me.ud_acceleration_distance._standard = 5.0R
        Me.ud_acceleration_distance._textboxgröße = 100
        Me.ud_acceleration_distance._unit = Calleza.units.einheit.length
        Me.ud_acceleration_distance._use_steps = True
        Me.ud_acceleration_distance.BackColor = System.Drawing.Color.White
        Me.ud_acceleration_distance.Location = New System.Drawing.Point(5, 235)
        Me.ud_acceleration_distance.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_acceleration_distance.Name = "ud_acceleration_distance"
        Me.ud_acceleration_distance.Size = New System.Drawing.Size(295, 25)
        Me.ud_acceleration_distance.TabIndex = 3080
        '
        'ud_max_feed_x
        '
        Me.ud_max_feed_x._automatik = False
        Me.ud_max_feed_x._controltag = "max feed x"
        Me.ud_max_feed_x._increase = -1.0R
        Me.ud_max_feed_x._max = 1000.0R
        Me.ud_max_feed_x._min = 1.0R
        Me.ud_max_feed_x._reihenfolgefeld = False
        Me.ud_max_feed_x._sprachtag = ""
        Me.ud_max_feed_x._standard = 50.0R
        Me.ud_max_feed_x._textboxgröße = 100
        Me.ud_max_feed_x._unit = Calleza.units.einheit.feed
        Me.ud_max_feed_x._use_steps = True
        Me.ud_max_feed_x.BackColor = System.Drawing.Color.White
        Me.ud_max_feed_x.Location = New System.Drawing.Point(180, 160)
        Me.ud_max_feed_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_max_feed_x.Name = "ud_max_feed_x"
        Me.ud_max_feed_x.Size = New System.Drawing.Size(120, 25)
        Me.ud_max_feed_x.TabIndex = 3050
        '
        'ud_max_feed_y
        '
        Me.ud_max_feed_y._automatik = False
        Me.ud_max_feed_y._controltag = "max feed y"
        Me.ud_max_feed_y._increase = -1.0R
        Me.ud_max_feed_y._max = 1000.0R
        Me.ud_max_feed_y._min = 1.0R
        Me.ud_max_feed_y._reihenfolgefeld = False
        Me.ud_max_feed_y._sprachtag = ""
        Me.ud_max_feed_y._standard = 50.0R
        Me.ud_max_feed_y._textboxgröße = 100
        Me.ud_max_feed_y._unit = Calleza.units.einheit.feed
        Me.ud_max_feed_y._use_steps = True
        Me.ud_max_feed_y.BackColor = System.Drawing.Color.White
        Me.ud_max_feed_y.Location = New System.Drawing.Point(305, 160)
        Me.ud_max_feed_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_max_feed_y.Name = "ud_max_feed_y"
        Me.ud_max_feed_y.Size = New System.Drawing.Size(120, 25)
        Me.ud_max_feed_y.TabIndex = 3051
        '
        'ud_max_feed_z
        '
        Me.ud_max_feed_z._automatik = False
        Me.ud_max_feed_z._controltag = "max feed z"
        Me.ud_max_feed_z._increase = -1.0R
        Me.ud_max_feed_z._max = 1000.0R
        Me.ud_max_feed_z._min = 1.0R
        Me.ud_max_feed_z._reihenfolgefeld = False
        Me.ud_max_feed_z._sprachtag = ""
        Me.ud_max_feed_z._standard = 50.0R
        Me.ud_max_feed_z._textboxgröße = 100
        Me.ud_max_feed_z._unit = Calleza.units.einheit.feed
        Me.ud_max_feed_z._use_steps = True
        Me.ud_max_feed_z.BackColor = System.Drawing.Color.White
        Me.ud_max_feed_z.Location = New System.Drawing.Point(430, 160)
        Me.ud_max_feed_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_max_feed_z.Name = "ud_max_feed_z"
        Me.ud_max_feed_z.Size = New System.Drawing.Size(120, 25)
        Me.ud_max_feed_z.TabIndex = 3052
        '
        'ud_min_feed
        '
        Me.ud_min_feed._automatik = False
        Me.ud_min_feed._controltag = "min feed"
        Me.ud_min_feed._increase = -1.0R
        Me.ud_min_feed._max = 1000.0R
        Me.ud_min_feed._min = 0.009999999776482582R
        Me.ud_min_feed._reihenfolgefeld = False
        Me.ud_min_feed._sprachtag = "ud_min_feed"
        Me.ud_min_feed._standard = 1.0R
        Me.ud_min_feed._textboxgröße = 100
        Me.ud_min_feed._unit = Calleza.units.einheit.feed
        Me.ud_min_feed._use_steps = True
        Me.ud_min_feed.BackColor = System.Drawing.Color.White
        Me.ud_min_feed.Location = New System.Drawing.Point(5, 260)
        Me.ud_min_feed.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_min_feed.Name = "ud_min_feed"
        Me.ud_min_feed.Size = New System.Drawing.Size(295, 25)
        Me.ud_min_feed.TabIndex = 3081
        '
        'tab_controller_spindle
        '
        Me.tab_controller_spindle._controltag = ""
        Me.tab_controller_spindle._sprachtag = ""
        Me.tab_controller_spindle.BackColor = System.Drawing.Color.White
        Me.tab_controller_spindle.Controls.Add(Me.ct_spindle)
        Me.tab_controller_spindle.Controls.Add(Me.ud_min_rpm)
        Me.tab_controller_spindle.Controls.Add(Me.ud_max_rpm)
        Me.tab_controller_spindle.Controls.Add(Me.ud_spindle_delay)
        Me.tab_controller_spindle.Location = New System.Drawing.Point(4, 22)
        Me.tab_controller_spindle.Name = "tab_controller_spindle"
        Me.tab_controller_spindle.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_controller_spindle.Size = New System.Drawing.Size(1226, 567)
        Me.tab_controller_spindle.TabIndex = 1
        Me.tab_controller_spindle.Text = "Fräsmotor"
        '
        'ct_spindle
        '
        Me.ct_spindle._controltag = ""
        Me.ct_spindle._document = ""
        Me.ct_spindle._sprachtag = "tab_controller_spindle_tip"
        Me.ct_spindle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ct_spindle.BackColor = System.Drawing.Color.White
        Me.ct_spindle.has_scrollbar = True
        Me.ct_spindle.Location = New System.Drawing.Point(360, 5)
        Me.ct_spindle.Name = "ct_spindle"
        Me.ct_spindle.Size = New System.Drawing.Size(860, 562)
        Me.ct_spindle.TabIndex = 1102
        '
        'ud_min_rpm
        '
        Me.ud_min_rpm._automatik = False
        Me.ud_min_rpm._controltag = ""
        Me.ud_min_rpm._increase = -1.0R
        Me.ud_min_rpm._max = 100000.0R
        Me.ud_min_rpm._min = 0.0R
        Me.ud_min_rpm._reihenfolgefeld = False
        Me.ud_min_rpm._sprachtag = "ud_min_rpm"
        Me.ud_min_rpm._standard = 8000.0R
        Me.ud_min_rpm._textboxgröße = 125
        Me.ud_min_rpm._unit = Calleza.units.einheit.rpm
        Me.ud_min_rpm._use_steps = True
        Me.ud_min_rpm.BackColor = System.Drawing.Color.White
        Me.ud_min_rpm.Location = New System.Drawing.Point(5, 5)
        Me.ud_min_rpm.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_min_rpm.Name = "ud_min_rpm"
        Me.ud_min_rpm.Size = New System.Drawing.Size(350, 25)
        Me.ud_min_rpm.TabIndex = 491
        '
        'ud_max_rpm
        '
        Me.ud_max_rpm._automatik = False
        Me.ud_max_rpm._controltag = ""
        Me.ud_max_rpm._increase = -1.0R
        Me.ud_max_rpm._max = 100000.0R
        Me.ud_max_rpm._min = 0.0R
        Me.ud_max_rpm._reihenfolgefeld = False
        Me.ud_max_rpm._sprachtag = "ud_max_rpm"
        Me.ud_max_rpm._standard = 24000.0R
        Me.ud_max_rpm._textboxgröße = 125
        Me.ud_max_rpm._unit = Calleza.units.einheit.rpm
        Me.ud_max_rpm._use_steps = True
        Me.ud_max_rpm.BackColor = System.Drawing.Color.White
        Me.ud_max_rpm.Location = New System.Drawing.Point(5, 30)
        Me.ud_max_rpm.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_max_rpm.Name = "ud_max_rpm"
        Me.ud_max_rpm.Size = New System.Drawing.Size(350, 25)
        Me.ud_max_rpm.TabIndex = 492
        '
        'ud_spindle_delay
        '
        Me.ud_spindle_delay._automatik = False
        Me.ud_spindle_delay._controltag = ""
        Me.ud_spindle_delay._increase = -1.0R
        Me.ud_spindle_delay._max = 20.0R
        Me.ud_spindle_delay._min = 0.0R
        Me.ud_spindle_delay._reihenfolgefeld = False
        Me.ud_spindle_delay._sprachtag = "ud_spindle_delay"
        Me.ud_spindle_delay._standard = 0.5R
        Me.ud_spindle_delay._textboxgröße = 125
        Me.ud_spindle_delay._unit = Calleza.units.einheit.s
        Me.ud_spindle_delay._use_steps = True
        Me.ud_spindle_delay.BackColor = System.Drawing.Color.White
        Me.ud_spindle_delay.Location = New System.Drawing.Point(5, 55)
        Me.ud_spindle_delay.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_spindle_delay.Name = "ud_spindle_delay"
        Me.ud_spindle_delay.Size = New System.Drawing.Size(350, 25)
        Me.ud_spindle_delay.TabIndex = 493
        '
        'tab_controller_inputs
        '
        Me.tab_controller_inputs._controltag = ""
        Me.tab_controller_inputs._sprachtag = ""
        Me.tab_controller_inputs.Controls.Add(Me.ct_inputs)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_input_logic)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_input_enabled)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_in7)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_in6)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_in5)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_in4)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_in3)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_in2)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_in1)
        Me.tab_controller_inputs.Controls.Add(Me.lbl_in0)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in_invert_7)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in_invert_6)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in_invert_5)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in_invert_4)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in_invert_3)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in_invert_2)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in_invert_1)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in_invert_0)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in7)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in6)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in5)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in4)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in3)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in2)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in1)
        Me.tab_controller_inputs.Controls.Add(Me.chk_in0)
        Me.tab_controller_inputs.Location = New System.Drawing.Point(4, 22)
        Me.tab_controller_inputs.Name = "tab_controller_inputs"
        Me.tab_controller_inputs.Size = New System.Drawing.Size(1226, 567)
        Me.tab_controller_inputs.TabIndex = 8
        Me.tab_controller_inputs.Text = "Eingänge"
        Me.tab_controller_inputs.UseVisualStyleBackColor = True
        '
        'ct_inputs
        '
        Me.ct_inputs._controltag = ""
        Me.ct_inputs._document = ""
        Me.ct_inputs._sprachtag = "ct_inputs"
        Me.ct_inputs.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ct_inputs.BackColor = System.Drawing.Color.White
        Me.ct_inputs.has_scrollbar = True
        Me.ct_inputs.Location = New System.Drawing.Point(316, 5)
        Me.ct_inputs.Name = "ct_inputs"
        Me.ct_inputs.Size = New System.Drawing.Size(904, 562)
        Me.ct_inputs.TabIndex = 1101
        '
        'lbl_input_logic
        '
        Me.lbl_input_logic._sprachtag = "lbl_input_logic"
        Me.lbl_input_logic.BackColor = System.Drawing.Color.White
        Me.lbl_input_logic.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_input_logic.Location = New System.Drawing.Point(214, 5)
        Me.lbl_input_logic.Name = "lbl_input_logic"
        Me.lbl_input_logic.Size = New System.Drawing.Size(110, 25)
        Me.lbl_input_logic.TabIndex = 1100
        Me.lbl_input_logic.Text = "Invertieren:"
        Me.lbl_input_logic.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_input_enabled
        '
        Me.lbl_input_enabled._sprachtag = "lbl_input_enabled"
        Me.lbl_input_enabled.BackColor = System.Drawing.Color.White
        Me.lbl_input_enabled.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_input_enabled.Location = New System.Drawing.Point(149, 5)
        Me.lbl_input_enabled.Name = "lbl_input_enabled"
        Me.lbl_input_enabled.Size = New System.Drawing.Size(60, 25)
        Me.lbl_input_enabled.TabIndex = 1099
        Me.lbl_input_enabled.Text = "Aktiv:"
        Me.lbl_input_enabled.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_in7
        '
        Me.lbl_in7._sprachtag = ""
        Me.lbl_in7.BackColor = System.Drawing.Color.White
        Me.lbl_in7.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_in7.Location = New System.Drawing.Point(7, 210)
        Me.lbl_in7.Name = "lbl_in7"
        Me.lbl_in7.Size = New System.Drawing.Size(152, 25)
        Me.lbl_in7.TabIndex = 1098
        Me.lbl_in7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_in6
        '
        Me.lbl_in6._sprachtag = ""
        Me.lbl_in6.BackColor = System.Drawing.Color.White
        Me.lbl_in6.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_in6.Location = New System.Drawing.Point(7, 185)
        Me.lbl_in6.Name = "lbl_in6"
        Me.lbl_in6.Size = New System.Drawing.Size(152, 25)
        Me.lbl_in6.TabIndex = 1097
        Me.lbl_in6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_in5
        '
        Me.lbl_in5._sprachtag = ""
        Me.lbl_in5.BackColor = System.Drawing.Color.White
        Me.lbl_in5.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_in5.Location = New System.Drawing.Point(7, 160)
        Me.lbl_in5.Name = "lbl_in5"
        Me.lbl_in5.Size = New System.Drawing.Size(152, 25)
        Me.lbl_in5.TabIndex = 1096
        Me.lbl_in5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_in4
        '
        Me.lbl_in4._sprachtag = ""
        Me.lbl_in4.BackColor = System.Drawing.Color.White
        Me.lbl_in4.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_in4.Location = New System.Drawing.Point(7, 135)
        Me.lbl_in4.Name = "lbl_in4"
        Me.lbl_in4.Size = New System.Drawing.Size(152, 25)
        Me.lbl_in4.TabIndex = 1095
        Me.lbl_in4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_in3
        '
        Me.lbl_in3._sprachtag = ""
        Me.lbl_in3.BackColor = System.Drawing.Color.White
        Me.lbl_in3.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_in3.Location = New System.Drawing.Point(7, 110)
        Me.lbl_in3.Name = "lbl_in3"
        Me.lbl_in3.Size = New System.Drawing.Size(152, 25)
        Me.lbl_in3.TabIndex = 1094
        Me.lbl_in3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_in2
        '
        Me.lbl_in2._sprachtag = ""
        Me.lbl_in2.BackColor = System.Drawing.Color.White
        Me.lbl_in2.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_in2.Location = New System.Drawing.Point(7, 85)
        Me.lbl_in2.Name = "lbl_in2"
        Me.lbl_in2.Size = New System.Drawing.Size(152, 25)
        Me.lbl_in2.TabIndex = 1093
        Me.lbl_in2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_in1
        '
        Me.lbl_in1._sprachtag = ""
        Me.lbl_in1.BackColor = System.Drawing.Color.White
        Me.lbl_in1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_in1.Location = New System.Drawing.Point(7, 60)
        Me.lbl_in1.Name = "lbl_in1"
        Me.lbl_in1.Size = New System.Drawing.Size(152, 25)
        Me.lbl_in1.TabIndex = 1092
        Me.lbl_in1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_in0
        '
        Me.lbl_in0._sprachtag = ""
        Me.lbl_in0.BackColor = System.Drawing.Color.White
        Me.lbl_in0.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_in0.Location = New System.Drawing.Point(7, 35)
        Me.lbl_in0.Name = "lbl_in0"
        Me.lbl_in0.Size = New System.Drawing.Size(152, 25)
        Me.lbl_in0.TabIndex = 1091
        Me.lbl_in0.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_in_invert_7
        '
        Me.chk_in_invert_7._alignment = Calleza.e_checkboxalign.center
        Me.chk_in_invert_7._alternativtext = ""
        Me.chk_in_invert_7._controltag = ""
        Me.chk_in_invert_7._sprachtag = "chk_input_logic"
        Me.chk_in_invert_7._standard = False
        Me.chk_in_invert_7.BackColor = System.Drawing.Color.White
        Me.chk_in_invert_7.Location = New System.Drawing.Point(254, 210)
        Me.chk_in_invert_7.Name = "chk_in_invert_7"
        Me.chk_in_invert_7.Size = New System.Drawing.Size(30, 25)
        Me.chk_in_invert_7.TabIndex = 17
        '
        'chk_in_invert_6
        '
        Me.chk_in_invert_6._alignment = Calleza.e_checkboxalign.center
        Me.chk_in_invert_6._alternativtext = ""
        Me.chk_in_invert_6._controltag = ""
        Me.chk_in_invert_6._sprachtag = "chk_input_logic"
        Me.chk_in_invert_6._standard = False
        Me.chk_in_invert_6.BackColor = System.Drawing.Color.White
        Me.chk_in_invert_6.Location = New System.Drawing.Point(254, 185)
        Me.chk_in_invert_6.Name = "chk_in_invert_6"
        Me.chk_in_invert_6.Size = New System.Drawing.Size(30, 25)
        Me.chk_in_invert_6.TabIndex = 16
        '
        'chk_in_invert_5
        '
        Me.chk_in_invert_5._alignment = Calleza.e_checkboxalign.center
        Me.chk_in_invert_5._alternativtext = ""
        Me.chk_in_invert_5._controltag = ""
        Me.chk_in_invert_5._sprachtag = "chk_input_logic"
        Me.chk_in_invert_5._standard = False
        Me.chk_in_invert_5.BackColor = System.Drawing.Color.White
        Me.chk_in_invert_5.Location = New System.Drawing.Point(254, 160)
        Me.chk_in_invert_5.Name = "chk_in_invert_5"
        Me.chk_in_invert_5.Size = New System.Drawing.Size(30, 25)
        Me.chk_in_invert_5.TabIndex = 15
        '
        'chk_in_invert_4
        '
        Me.chk_in_invert_4._alignment = Calleza.e_checkboxalign.center
        Me.chk_in_invert_4._alternativtext = ""
        Me.chk_in_invert_4._controltag = ""
        Me.chk_in_invert_4._sprachtag = "chk_input_logic"
        Me.chk_in_invert_4._standard = False
        Me.chk_in_invert_4.BackColor = System.Drawing.Color.White
        Me.chk_in_invert_4.Location = New System.Drawing.Point(254, 135)
        Me.chk_in_invert_4.Name = "chk_in_invert_4"
        Me.chk_in_invert_4.Size = New System.Drawing.Size(30, 25)
        Me.chk_in_invert_4.TabIndex = 14
        '
        'chk_in_invert_3
        '
        Me.chk_in_invert_3._alignment = Calleza.e_checkboxalign.center
        Me.chk_in_invert_3._alternativtext = ""
        Me.chk_in_invert_3._controltag = ""
        Me.chk_in_invert_3._sprachtag = "chk_input_logic"
        Me.chk_in_invert_3._standard = False
        Me.chk_in_invert_3.BackColor = System.Drawing.Color.White
        Me.chk_in_invert_3.Location = New System.Drawing.Point(254, 110)
        Me.chk_in_invert_3.Name = "chk_in_invert_3"
        Me.chk_in_invert_3.Size = New System.Drawing.Size(30, 25)
        Me.chk_in_invert_3.TabIndex = 13
        '
        'chk_in_invert_2
        '
        Me.chk_in_invert_2._alignment = Calleza.e_checkboxalign.center
        Me.chk_in_invert_2._alternativtext = ""
        Me.chk_in_invert_2._controltag = ""
        Me.chk_in_invert_2._sprachtag = "chk_input_logic"
        Me.chk_in_invert_2._standard = False
        Me.chk_in_invert_2.BackColor = System.Drawing.Color.White
        Me.chk_in_invert_2.Location = New System.Drawing.Point(254, 85)
        Me.chk_in_invert_2.Name = "chk_in_invert_2"
        Me.chk_in_invert_2.Size = New System.Drawing.Size(30, 25)
        Me.chk_in_invert_2.TabIndex = 12
        '
        'chk_in_invert_1
        '
        Me.chk_in_invert_1._alignment = Calleza.e_checkboxalign.center
        Me.chk_in_invert_1._alternativtext = ""
        Me.chk_in_invert_1._controltag = ""
        Me.chk_in_invert_1._sprachtag = "chk_input_logic"
        Me.chk_in_invert_1._standard = False
        Me.chk_in_invert_1.BackColor = System.Drawing.Color.White
        Me.chk_in_invert_1.Location = New System.Drawing.Point(254, 60)
        Me.chk_in_invert_1.Name = "chk_in_invert_1"
        Me.chk_in_invert_1.Size = New System.Drawing.Size(30, 25)
        Me.chk_in_invert_1.TabIndex = 11
        '
        'chk_in_invert_0
        '
        Me.chk_in_invert_0._alignment = Calleza.e_checkboxalign.center
        Me.chk_in_invert_0._alternativtext = ""
        Me.chk_in_invert_0._controltag = ""
        Me.chk_in_invert_0._sprachtag = "chk_input_logic"
        Me.chk_in_invert_0._standard = False
        Me.chk_in_invert_0.BackColor = System.Drawing.Color.White
        Me.chk_in_invert_0.Location = New System.Drawing.Point(254, 35)
        Me.chk_in_invert_0.Name = "chk_in_invert_0"
        Me.chk_in_invert_0.Size = New System.Drawing.Size(30, 25)
        Me.chk_in_invert_0.TabIndex = 10
        '
        'chk_in7
        '
        Me.chk_in7._alignment = Calleza.e_checkboxalign.center
        Me.chk_in7._alternativtext = ""
        Me.chk_in7._controltag = ""
        Me.chk_in7._sprachtag = "chk_input_enabled"
        Me.chk_in7._standard = False
        Me.chk_in7.BackColor = System.Drawing.Color.White
        Me.chk_in7.Location = New System.Drawing.Point(164, 210)
        Me.chk_in7.Name = "chk_in7"
        Me.chk_in7.Size = New System.Drawing.Size(30, 25)
        Me.chk_in7.TabIndex = 9
        '
        'chk_in6
        '
        Me.chk_in6._alignment = Calleza.e_checkboxalign.center
        Me.chk_in6._alternativtext = ""
        Me.chk_in6._controltag = ""
        Me.chk_in6._sprachtag = "chk_input_enabled"
        Me.chk_in6._standard = False
        Me.chk_in6.BackColor = System.Drawing.Color.White
        Me.chk_in6.Location = New System.Drawing.Point(164, 185)
        Me.chk_in6.Name = "chk_in6"
        Me.chk_in6.Size = New System.Drawing.Size(30, 25)
        Me.chk_in6.TabIndex = 8
        '
        'chk_in5
        '
        Me.chk_in5._alignment = Calleza.e_checkboxalign.center
        Me.chk_in5._alternativtext = ""
        Me.chk_in5._controltag = ""
        Me.chk_in5._sprachtag = "chk_input_enabled"
        Me.chk_in5._standard = False
        Me.chk_in5.BackColor = System.Drawing.Color.White
        Me.chk_in5.Location = New System.Drawing.Point(164, 160)
        Me.chk_in5.Name = "chk_in5"
        Me.chk_in5.Size = New System.Drawing.Size(30, 25)
        Me.chk_in5.TabIndex = 7
        '
        'chk_in4
        '
        Me.chk_in4._alignment = Calleza.e_checkboxalign.center
        Me.chk_in4._alternativtext = ""
        Me.chk_in4._controltag = ""
        Me.chk_in4._sprachtag = "chk_input_enabled"
        Me.chk_in4._standard = False
        Me.chk_in4.BackColor = System.Drawing.Color.White
        Me.chk_in4.Location = New System.Drawing.Point(164, 135)
        Me.chk_in4.Name = "chk_in4"
        Me.chk_in4.Size = New System.Drawing.Size(30, 25)
        Me.chk_in4.TabIndex = 6
        '
        'chk_in3
        '
        Me.chk_in3._alignment = Calleza.e_checkboxalign.center
        Me.chk_in3._alternativtext = ""
        Me.chk_in3._controltag = ""
        Me.chk_in3._sprachtag = "chk_input_enabled"
        Me.chk_in3._standard = False
        Me.chk_in3.BackColor = System.Drawing.Color.White
        Me.chk_in3.Location = New System.Drawing.Point(164, 110)
        Me.chk_in3.Name = "chk_in3"
        Me.chk_in3.Size = New System.Drawing.Size(30, 25)
        Me.chk_in3.TabIndex = 5
        '
        'chk_in2
        '
        Me.chk_in2._alignment = Calleza.e_checkboxalign.center
        Me.chk_in2._alternativtext = ""
        Me.chk_in2._controltag = ""
        Me.chk_in2._sprachtag = "chk_input_enabled"
        Me.chk_in2._standard = False
        Me.chk_in2.BackColor = System.Drawing.Color.White
        Me.chk_in2.Location = New System.Drawing.Point(164, 85)
        Me.chk_in2.Name = "chk_in2"
        Me.chk_in2.Size = New System.Drawing.Size(30, 25)
        Me.chk_in2.TabIndex = 4
        '
        'chk_in1
        '
        Me.chk_in1._alignment = Calleza.e_checkboxalign.center
        Me.chk_in1._alternativtext = ""
        Me.chk_in1._controltag = ""
        Me.chk_in1._sprachtag = "chk_input_enabled"
        Me.chk_in1._standard = False
        Me.chk_in1.BackColor = System.Drawing.Color.White
        Me.chk_in1.Location = New System.Drawing.Point(164, 60)
        Me.chk_in1.Name = "chk_in1"
        Me.chk_in1.Size = New System.Drawing.Size(30, 25)
        Me.chk_in1.TabIndex = 3
        '
        'chk_in0
        '
        Me.chk_in0._alignment = Calleza.e_checkboxalign.center
        Me.chk_in0._alternativtext = ""
        Me.chk_in0._controltag = ""
        Me.chk_in0._sprachtag = "chk_input_enabled"
        Me.chk_in0._standard = False
        Me.chk_in0.BackColor = System.Drawing.Color.White
        Me.chk_in0.Location = New System.Drawing.Point(164, 35)
        Me.chk_in0.Name = "chk_in0"
        Me.chk_in0.Size = New System.Drawing.Size(30, 25)
        Me.chk_in0.TabIndex = 2
        '
        'tab_controller_softlimits
        '
        Me.tab_controller_softlimits._controltag = ""
        Me.tab_controller_softlimits._sprachtag = ""
        Me.tab_controller_softlimits.Controls.Add(Me.chk_arbeitsraum)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_f_ref2)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_f_ref1)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_limit_bremsstrecke)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_limit_z)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_limit_y)
        Me.tab_controller_softlimits.Controls.Add(Me.ud_limit_x)
        Me.tab_controller_softlimits.Location = New System.Drawing.Point(4, 22)
        Me.tab_controller_softlimits.Name = "tab_controller_softlimits"
        Me.tab_controller_softlimits.Size = New System.Drawing.Size(1226, 567)
        Me.tab_controller_softlimits.TabIndex = 10
        Me.tab_controller_softlimits.Text = "Maschinenposition"
        Me.tab_controller_softlimits.UseVisualStyleBackColor = True
        '
        'chk_arbeitsraum
        '
        Me.chk_arbeitsraum._alignment = Calleza.e_checkboxalign.right
        Me.chk_arbeitsraum._alternativtext = ""
        Me.chk_arbeitsraum._controltag = ""
        Me.chk_arbeitsraum._sprachtag = "chk_arbeitsraum"
        Me.chk_arbeitsraum._standard = False
        Me.chk_arbeitsraum.BackColor = System.Drawing.Color.White
        Me.chk_arbeitsraum.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_arbeitsraum.Location = New System.Drawing.Point(5, 60)
        Me.chk_arbeitsraum.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_arbeitsraum.Name = "chk_arbeitsraum"
        Me.chk_arbeitsraum.Size = New System.Drawing.Size(330, 25)
        Me.chk_arbeitsraum.TabIndex = 1118
        '
        'ud_f_ref2
        '
        Me.ud_f_ref2._automatik = False
        Me.ud_f_ref2._controltag = ""
        Me.ud_f_ref2._increase = -1.0R
        Me.ud_f_ref2._max = 1000.0R
        Me.ud_f_ref2._min = 0.1R
        Me.ud_f_ref2._reihenfolgefeld = False
        Me.ud_f_ref2._sprachtag = "ud_f_ref2"
        Me.ud_f_ref2._standard = 1.0R
        Me.ud_f_ref2._textboxgröße = 80
        Me.ud_f_ref2._unit = Calleza.units.einheit.feed
        Me.ud_f_ref2._use_steps = True
        Me.ud_f_ref2.BackColor = System.Drawing.Color.White
        Me.ud_f_ref2.Location = New System.Drawing.Point(5, 30)
        Me.ud_f_ref2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_f_ref2.Name = "ud_f_ref2"
        Me.ud_f_ref2.Size = New System.Drawing.Size(330, 21)
        Me.ud_f_ref2.TabIndex = 1117
        '
        'ud_f_ref1
        '
        Me.ud_f_ref1._automatik = False
        Me.ud_f_ref1._controltag = ""
        Me.ud_f_ref1._increase = -1.0R
        Me.ud_f_ref1._max = 1000.0R
        Me.ud_f_ref1._min = 0.1R
        Me.ud_f_ref1._reihenfolgefeld = False
        Me.ud_f_ref1._sprachtag = "ud_f_ref1"
        Me.ud_f_ref1._standard = 500.0R
        Me.ud_f_ref1._textboxgröße = 80
        Me.ud_f_ref1._unit = Calleza.units.einheit.feed
        Me.ud_f_ref1._use_steps = True
        Me.ud_f_ref1.BackColor = System.Drawing.Color.White
        Me.ud_f_ref1.Location = New System.Drawing.Point(5, 5)
        Me.ud_f_ref1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_f_ref1.Name = "ud_f_ref1"
        Me.ud_f_ref1.Size = New System.Drawing.Size(330, 21)
        Me.ud_f_ref1.TabIndex = 1116
        '
        'ud_limit_bremsstrecke
        '
        Me.ud_limit_bremsstrecke._automatik = False
        Me.ud_limit_bremsstrecke._controltag = ""
        Me.ud_limit_bremsstrecke._increase = -1.0R
        Me.ud_limit_bremsstrecke._max = 1000.0R
        Me.ud_limit_bremsstrecke._min = 1.0R
        Me.ud_limit_bremsstrecke._reihenfolgefeld = False
        Me.ud_limit_bremsstrecke._sprachtag = "ud_limit_bremsstrecke"
        Me.ud_limit_bremsstrecke._standard = 25.0R
        Me.ud_limit_bremsstrecke._textboxgröße = 80
        Me.ud_limit_bremsstrecke._unit = Calleza.units.einheit.length
        Me.ud_limit_bremsstrecke._use_steps = True
        Me.ud_limit_bremsstrecke.BackColor = System.Drawing.Color.White
        Me.ud_limit_bremsstrecke.Location = New System.Drawing.Point(5, 160)
        Me.ud_limit_bremsstrecke.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_limit_bremsstrecke.Name = "ud_limit_bremsstrecke"
        Me.ud_limit_bremsstrecke.Size = New System.Drawing.Size(330, 21)
        Me.ud_limit_bremsstrecke.TabIndex = 1115
        '
        'ud_limit_z
        '
        Me.ud_limit_z._automatik = False
        Me.ud_limit_z._controltag = ""
        Me.ud_limit_z._increase = -1.0R
        Me.ud_limit_z._max = 100000.0R
        Me.ud_limit_z._min = 1.0R
        Me.ud_limit_z._reihenfolgefeld = False
        Me.ud_limit_z._sprachtag = "ud_limit_z"
        Me.ud_limit_z._standard = 1000.0R
        Me.ud_limit_z._textboxgröße = 80
        Me.ud_limit_z._unit = Calleza.units.einheit.length
        Me.ud_limit_z._use_steps = True
        Me.ud_limit_z.BackColor = System.Drawing.Color.White
        Me.ud_limit_z.Location = New System.Drawing.Point(5, 135)
        Me.ud_limit_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_limit_z.Name = "ud_limit_z"
        Me.ud_limit_z.Size = New System.Drawing.Size(330, 21)
        Me.ud_limit_z.TabIndex = 1114
        '
        'ud_limit_y
        '
        Me.ud_limit_y._automatik = False
        Me.ud_limit_y._controltag = ""
        Me.ud_limit_y._increase = -1.0R
        Me.ud_limit_y._max = 100000.0R
        Me.ud_limit_y._min = 1.0R
        Me.ud_limit_y._reihenfolgefeld = False
        Me.ud_limit_y._sprachtag = "ud_limit_y"
        Me.ud_limit_y._standard = 1000.0R
        Me.ud_limit_y._textboxgröße = 80
        Me.ud_limit_y._unit = Calleza.units.einheit.length
        Me.ud_limit_y._use_steps = True
        Me.ud_limit_y.BackColor = System.Drawing.Color.White
        Me.ud_limit_y.Location = New System.Drawing.Point(5, 110)
        Me.ud_limit_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_limit_y.Name = "ud_limit_y"
        Me.ud_limit_y.Size = New System.Drawing.Size(330, 21)
        Me.ud_limit_y.TabIndex = 1113
        '
        'ud_limit_x
        '
        Me.ud_limit_x._automatik = False
        Me.ud_limit_x._controltag = ""
        Me.ud_limit_x._increase = -1.0R
        Me.ud_limit_x._max = 100000.0R
        Me.ud_limit_x._min = 1.0R
        Me.ud_limit_x._reihenfolgefeld = False
        Me.ud_limit_x._sprachtag = "ud_limit_x"
        Me.ud_limit_x._standard = 1000.0R
        Me.ud_limit_x._textboxgröße = 80
        Me.ud_limit_x._unit = Calleza.units.einheit.length
        Me.ud_limit_x._use_steps = True
        Me.ud_limit_x.BackColor = System.Drawing.Color.White
        Me.ud_limit_x.Location = New System.Drawing.Point(5, 85)
        Me.ud_limit_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_limit_x.Name = "ud_limit_x"
        Me.ud_limit_x.Size = New System.Drawing.Size(330, 21)
        Me.ud_limit_x.TabIndex = 1112
        '
        'tab_controller_tool_probe
        '
        Me.tab_controller_tool_probe._controltag = ""
        Me.tab_controller_tool_probe._sprachtag = ""
        Me.tab_controller_tool_probe.Controls.Add(Me.ud_probe_distance)
        Me.tab_controller_tool_probe.Controls.Add(Me.ud_probe_back_off)
        Me.tab_controller_tool_probe.Controls.Add(Me.ud_probe_speed)
        Me.tab_controller_tool_probe.Location = New System.Drawing.Point(4, 22)
        Me.tab_controller_tool_probe.Name = "tab_controller_tool_probe"
        Me.tab_controller_tool_probe.Size = New System.Drawing.Size(1226, 567)
        Me.tab_controller_tool_probe.TabIndex = 9
        Me.tab_controller_tool_probe.Text = "Werkzeuglängensensor"
        Me.tab_controller_tool_probe.UseVisualStyleBackColor = True
        '
        'ud_probe_distance
        '
        Me.ud_probe_distance._automatik = False
        Me.ud_probe_distance._controltag = ""
        Me.ud_probe_distance._increase = -1.0R
        Me.ud_probe_distance._max = 100.0R
        Me.ud_probe_distance._min = 0.1R
        Me.ud_probe_distance._reihenfolgefeld = False
        Me.ud_probe_distance._sprachtag = "ud_probe_distance"
        Me.ud_probe_distance._standard = 10.0R
        Me.ud_probe_distance._textboxgröße = 80
        Me.ud_probe_distance._unit = Calleza.units.einheit.length
        Me.ud_probe_distance._use_steps = True
        Me.ud_probe_distance.BackColor = System.Drawing.Color.White
        Me.ud_probe_distance.Location = New System.Drawing.Point(5, 30)
        Me.ud_probe_distance.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_probe_distance.Name = "ud_probe_distance"
        Me.ud_probe_distance.Size = New System.Drawing.Size(251, 21)
        Me.ud_probe_distance.TabIndex = 1107
        '
        'ud_probe_back_off
        '
        Me.ud_probe_back_off._automatik = False
        Me.ud_probe_back_off._controltag = ""
        Me.ud_probe_back_off._increase = -1.0R
        Me.ud_probe_back_off._max = 100.0R
        Me.ud_probe_back_off._min = 0.1R
        Me.ud_probe_back_off._reihenfolgefeld = False
        Me.ud_probe_back_off._sprachtag = "ud_probe_back_off"
        Me.ud_probe_back_off._standard = 1.0R
        Me.ud_probe_back_off._textboxgröße = 80
        Me.ud_probe_back_off._unit = Calleza.units.einheit.length
        Me.ud_probe_back_off._use_steps = True
        Me.ud_probe_back_off.BackColor = System.Drawing.Color.White
        Me.ud_probe_back_off.Location = New System.Drawing.Point(5, 55)
        Me.ud_probe_back_off.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_probe_back_off.Name = "ud_probe_back_off"
        Me.ud_probe_back_off.Size = New System.Drawing.Size(251, 21)
        Me.ud_probe_back_off.TabIndex = 1106
        '
        'ud_probe_speed
        '
        Me.ud_probe_speed._automatik = False
        Me.ud_probe_speed._controltag = ""
        Me.ud_probe_speed._increase = -1.0R
        Me.ud_probe_speed._max = 10000.0R
        Me.ud_probe_speed._min = 0.01R
        Me.ud_probe_speed._reihenfolgefeld = False
        Me.ud_probe_speed._sprachtag = "ud_probe_speed"
        Me.ud_probe_speed._standard = 0.1R
        Me.ud_probe_speed._textboxgröße = 80
        Me.ud_probe_speed._unit = Calleza.units.einheit.feed
        Me.ud_probe_speed._use_steps = True
        Me.ud_probe_speed.BackColor = System.Drawing.Color.White
        Me.ud_probe_speed.Location = New System.Drawing.Point(5, 5)
        Me.ud_probe_speed.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_probe_speed.Name = "ud_probe_speed"
        Me.ud_probe_speed.Size = New System.Drawing.Size(251, 21)
        Me.ud_probe_speed.TabIndex = 1105
        '
        'tab_controller_tastblock
        '
        Me.tab_controller_tastblock._controltag = ""
        Me.tab_controller_tastblock._sprachtag = "tab_controller_tastblock"
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_winkelmessabstand)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_rand)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_z)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_y)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_x)
        Me.tab_controller_tastblock.Controls.Add(Me.ud_tastblock_speed)
        Me.tab_controller_tastblock.Location = New System.Drawing.Point(4, 22)
        Me.tab_controller_tastblock.Name = "tab_controller_tastblock"
        Me.tab_controller_tastblock.Size = New System.Drawing.Size(1226, 567)
        Me.tab_controller_tastblock.TabIndex = 11
        Me.tab_controller_tastblock.Text = "Tastblock"
        Me.tab_controller_tastblock.UseVisualStyleBackColor = True
        '
        'ud_tastblock_winkelmessabstand
        '
        Me.ud_tastblock_winkelmessabstand._automatik = False
        Me.ud_tastblock_winkelmessabstand._controltag = ""
        Me.ud_tastblock_winkelmessabstand._increase = -1.0R
        Me.ud_tastblock_winkelmessabstand._max = 100.0R
        Me.ud_tastblock_winkelmessabstand._min = 0.1R
        Me.ud_tastblock_winkelmessabstand._reihenfolgefeld = False
        Me.ud_tastblock_winkelmessabstand._sprachtag = "ud_tastblock_winkelmessabstand"
        Me.ud_tastblock_winkelmessabstand._standard = 50.0R
        Me.ud_tastblock_winkelmessabstand._textboxgröße = 80
        Me.ud_tastblock_winkelmessabstand._unit = Calleza.units.einheit.length
        Me.ud_tastblock_winkelmessabstand._use_steps = True
        Me.ud_tastblock_winkelmessabstand.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_winkelmessabstand.Location = New System.Drawing.Point(5, 105)
        Me.ud_tastblock_winkelmessabstand.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_winkelmessabstand.Name = "ud_tastblock_winkelmessabstand"
        Me.ud_tastblock_winkelmessabstand.Size = New System.Drawing.Size(319, 21)
        Me.ud_tastblock_winkelmessabstand.TabIndex = 1113
        '
        'ud_tastblock_rand
        '
        Me.ud_tastblock_rand._automatik = False
        Me.ud_tastblock_rand._controltag = ""
        Me.ud_tastblock_rand._increase = -1.0R
        Me.ud_tastblock_rand._max = 100.0R
        Me.ud_tastblock_rand._min = 0.1R
        Me.ud_tastblock_rand._reihenfolgefeld = False
        Me.ud_tastblock_rand._sprachtag = "ud_tastblock_rand"
        Me.ud_tastblock_rand._standard = 25.0R
        Me.ud_tastblock_rand._textboxgröße = 80
        Me.ud_tastblock_rand._unit = Calleza.units.einheit.length
        Me.ud_tastblock_rand._use_steps = True
        Me.ud_tastblock_rand.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_rand.Location = New System.Drawing.Point(5, 80)
        Me.ud_tastblock_rand.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_rand.Name = "ud_tastblock_rand"
        Me.ud_tastblock_rand.Size = New System.Drawing.Size(319, 21)
        Me.ud_tastblock_rand.TabIndex = 1111
        '
        'ud_tastblock_z
        '
        Me.ud_tastblock_z._automatik = False
        Me.ud_tastblock_z._controltag = ""
        Me.ud_tastblock_z._increase = -1.0R
        Me.ud_tastblock_z._max = 100.0R
        Me.ud_tastblock_z._min = 0.0R
        Me.ud_tastblock_z._reihenfolgefeld = False
        Me.ud_tastblock_z._sprachtag = "ud_tastblock_z"
        Me.ud_tastblock_z._standard = 10.0R
        Me.ud_tastblock_z._textboxgröße = 80
        Me.ud_tastblock_z._unit = Calleza.units.einheit.length
        Me.ud_tastblock_z._use_steps = True
        Me.ud_tastblock_z.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_z.Location = New System.Drawing.Point(5, 55)
        Me.ud_tastblock_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_z.Name = "ud_tastblock_z"
        Me.ud_tastblock_z.Size = New System.Drawing.Size(319, 21)
        Me.ud_tastblock_z.TabIndex = 1110
        '
        'ud_tastblock_y
        '
        Me.ud_tastblock_y._automatik = False
        Me.ud_tastblock_y._controltag = ""
        Me.ud_tastblock_y._increase = -1.0R
        Me.ud_tastblock_y._max = 100.0R
        Me.ud_tastblock_y._min = 0.0R
        Me.ud_tastblock_y._reihenfolgefeld = False
        Me.ud_tastblock_y._sprachtag = "ud_tastblock_y"
        Me.ud_tastblock_y._standard = 5.0R
        Me.ud_tastblock_y._textboxgröße = 80
        Me.ud_tastblock_y._unit = Calleza.units.einheit.length
        Me.ud_tastblock_y._use_steps = True
        Me.ud_tastblock_y.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_y.Location = New System.Drawing.Point(5, 30)
        Me.ud_tastblock_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_y.Name = "ud_tastblock_y"
        Me.ud_tastblock_y.Size = New System.Drawing.Size(319, 21)
        Me.ud_tastblock_y.TabIndex = 1109
        '
        'ud_tastblock_x
        '
        Me.ud_tastblock_x._automatik = False
        Me.ud_tastblock_x._controltag = ""
        Me.ud_tastblock_x._increase = -1.0R
        Me.ud_tastblock_x._max = 100.0R
        Me.ud_tastblock_x._min = 0.0R
        Me.ud_tastblock_x._reihenfolgefeld = False
        Me.ud_tastblock_x._sprachtag = "ud_tastblock_x"
        Me.ud_tastblock_x._standard = 5.0R
        Me.ud_tastblock_x._textboxgröße = 80
        Me.ud_tastblock_x._unit = Calleza.units.einheit.length
        Me.ud_tastblock_x._use_steps = True
        Me.ud_tastblock_x.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_x.Location = New System.Drawing.Point(5, 5)
        Me.ud_tastblock_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_x.Name = "ud_tastblock_x"
        Me.ud_tastblock_x.Size = New System.Drawing.Size(319, 21)
        Me.ud_tastblock_x.TabIndex = 1108
        '
        'ud_tastblock_speed
        '
        Me.ud_tastblock_speed._automatik = False
        Me.ud_tastblock_speed._controltag = ""
        Me.ud_tastblock_speed._increase = -1.0R
        Me.ud_tastblock_speed._max = 10000.0R
        Me.ud_tastblock_speed._min = 0.01R
        Me.ud_tastblock_speed._reihenfolgefeld = False
        Me.ud_tastblock_speed._sprachtag = "ud_tastblock_speed"
        Me.ud_tastblock_speed._standard = 5.0R
        Me.ud_tastblock_speed._textboxgröße = 80
        Me.ud_tastblock_speed._unit = Calleza.units.einheit.feed
        Me.ud_tastblock_speed._use_steps = True
        Me.ud_tastblock_speed.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_speed.Location = New System.Drawing.Point(5, 130)
        Me.ud_tastblock_speed.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_speed.Name = "ud_tastblock_speed"
        Me.ud_tastblock_speed.Size = New System.Drawing.Size(319, 21)
        Me.ud_tastblock_speed.TabIndex = 1106
        '
        'tab_controller_keyboard
        '
        Me.tab_controller_keyboard._controltag = ""
        Me.tab_controller_keyboard._sprachtag = ""
        Me.tab_controller_keyboard.BackColor = System.Drawing.Color.White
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
        Me.tab_controller_keyboard.Controls.Add(Me.pic_manual_move)
        Me.tab_controller_keyboard.Location = New System.Drawing.Point(4, 22)
        Me.tab_controller_keyboard.Name = "tab_controller_keyboard"
        Me.tab_controller_keyboard.Size = New System.Drawing.Size(1226, 567)
        Me.tab_controller_keyboard.TabIndex = 2
        Me.tab_controller_keyboard.Text = "Tastatur"
        '
        'lbl_no_key_pressed
        '
        Me.lbl_no_key_pressed._sprachtag = "lbl_no_key_pressed"
        Me.lbl_no_key_pressed.BackColor = System.Drawing.Color.White
        Me.lbl_no_key_pressed.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_no_key_pressed.Location = New System.Drawing.Point(560, 60)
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
        Me.lbl_keyboard_speed_5.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_keyboard_speed_5.Location = New System.Drawing.Point(420, 160)
        Me.lbl_keyboard_speed_5.Name = "lbl_keyboard_speed_5"
    End Sub

End Class
