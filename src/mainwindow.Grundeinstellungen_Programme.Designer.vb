Partial Class mainwindow
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainwindow))
        Me.btn_align_lm._sprachtag = "btn_align_lm"
        Me.btn_align_lm._tag2 = ""
        Me.btn_align_lm.aktiv = False
        Me.btn_align_lm.BackgroundImage = CType(resources.GetObject("btn_align_lm.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_lm.Location = New System.Drawing.Point(450, 65)
        Me.btn_align_lm.Name = "btn_align_lm"
        Me.btn_align_lm.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_lm.TabIndex = 518
        Me.btn_align_lm.TabStop = False
        Me.btn_align_lm.Visible = False
        Me.btn_align_lo._alternativtext = ""
        Me.btn_align_lo._controltag = "lo"
        Me.btn_align_lo._resourcefile = "img_align_corner"
        Me.btn_align_lo._rotation = 90.0R
        Me.btn_align_lo._sprachtag = "btn_align_lo"
        Me.btn_align_lo._tag2 = ""
        Me.btn_align_lo.aktiv = False
        Me.btn_align_lo.BackgroundImage = CType(resources.GetObject("btn_align_lo.BackgroundImage"), System.Drawing.Image)
        Me.btn_align_lo.Location = New System.Drawing.Point(450, 5)
        Me.btn_align_lo.Name = "btn_align_lo"
        Me.btn_align_lo.Size = New System.Drawing.Size(60, 60)
        Me.btn_align_lo.TabIndex = 517
        Me.btn_align_lo.TabStop = False
        Me.btn_align_lo.Visible = False
        Me.btn_transform_align._alternativtext = ""
        Me.btn_transform_align._controltag = "transform_align"
        Me.btn_transform_align._resourcefile = "img_align"
        Me.btn_transform_align._rotation = 0.0R
        Me.btn_transform_align._sprachtag = "btn_transform_align"
        Me.btn_transform_align._tag2 = ""
        Me.btn_transform_align.aktiv = False
        Me.btn_transform_align.BackgroundImage = CType(resources.GetObject("btn_transform_align.BackgroundImage"), System.Drawing.Image)
        Me.btn_transform_align.Location = New System.Drawing.Point(170, 390)
        Me.btn_transform_align.Name = "btn_transform_align"
        Me.btn_transform_align.Size = New System.Drawing.Size(80, 60)
        Me.btn_transform_align.TabIndex = 516
        Me.btn_transform_align.TabStop = False
        Me.btn_transform_align.Visible = False
        Me.btn_group_select._alternativtext = ""
        Me.btn_group_select._controltag = "selektieren"
        Me.btn_group_select._resourcefile = "img_cursor"
        Me.btn_group_select._rotation = 0.0R
        Me.btn_group_select._sprachtag = "btn_group_select"
        Me.btn_group_select._tag2 = ""
        Me.btn_group_select.aktiv = False
        Me.btn_group_select.BackgroundImage = CType(resources.GetObject("btn_group_select.BackgroundImage"), System.Drawing.Image)
        Me.btn_group_select.Location = New System.Drawing.Point(0, 0)
        Me.btn_group_select.Name = "btn_group_select"
        Me.btn_group_select.Size = New System.Drawing.Size(80, 60)
        Me.btn_group_select.TabIndex = 513
        Me.btn_group_select.TabStop = False
        Me.btn_group_drill._alternativtext = ""
        Me.btn_group_drill._controltag = "drill"
        Me.btn_group_drill._resourcefile = "img_bohrung"
        Me.btn_group_drill._rotation = 0.0R
        Me.btn_group_drill._sprachtag = "btn_group_drill"
        Me.btn_group_drill._tag2 = ""
        Me.btn_group_drill.AccessibleDescription = ""
        Me.btn_group_drill.aktiv = False
        Me.btn_group_drill.BackgroundImage = CType(resources.GetObject("btn_group_drill.BackgroundImage"), System.Drawing.Image)
        Me.btn_group_drill.Location = New System.Drawing.Point(0, 310)
        Me.btn_group_drill.Name = "btn_group_drill"
        Me.btn_group_drill.Size = New System.Drawing.Size(80, 60)
        Me.btn_group_drill.TabIndex = 512
        Me.btn_group_drill.TabStop = False
        Me.btn_shape._alternativtext = ""
        Me.btn_shape._controltag = "shape"
        Me.btn_shape._resourcefile = "img_text_kontur"
        Me.btn_shape._rotation = 0.0R
        Me.btn_shape._sprachtag = "btn_shape"
        Me.btn_shape._tag2 = ""
        Me.btn_shape.aktiv = False
        Me.btn_shape.BackgroundImage = CType(resources.GetObject("btn_shape.BackgroundImage"), System.Drawing.Image)
        Me.btn_shape.Location = New System.Drawing.Point(260, 259)
        Me.btn_shape.Name = "btn_shape"
        Me.btn_shape.Size = New System.Drawing.Size(60, 60)
        Me.btn_shape.TabIndex = 510
        Me.btn_shape.TabStop = False
        Me.btn_shape.Visible = False
        Me.btn_rectangular._alternativtext = ""
        Me.btn_rectangular._controltag = "rectangular"
        Me.btn_rectangular._resourcefile = "img_text_links"
        Me.btn_rectangular._rotation = 0.0R
        Me.btn_rectangular._sprachtag = "btn_rectangular"
        Me.btn_rectangular._tag2 = ""
        Me.btn_rectangular.aktiv = False
        Me.btn_rectangular.BackgroundImage = CType(resources.GetObject("btn_rectangular.BackgroundImage"), System.Drawing.Image)
        Me.btn_rectangular.Location = New System.Drawing.Point(260, 195)
        Me.btn_rectangular.Name = "btn_rectangular"
        Me.btn_rectangular.Size = New System.Drawing.Size(60, 60)
        Me.btn_rectangular.TabIndex = 509
        Me.btn_rectangular.TabStop = False
        Me.btn_rectangular.Visible = False
        Me.btn_transform_scale._alternativtext = ""
        Me.btn_transform_scale._controltag = "transform_scale"
        Me.btn_transform_scale._resourcefile = "img_scale"
        Me.btn_transform_scale._rotation = 0.0R
        Me.btn_transform_scale._sprachtag = "btn_transform_scale"
        Me.btn_transform_scale._tag2 = ""
        Me.btn_transform_scale.aktiv = False
        Me.btn_transform_scale.BackgroundImage = CType(resources.GetObject("btn_transform_scale.BackgroundImage"), System.Drawing.Image)
        Me.btn_transform_scale.Location = New System.Drawing.Point(170, 325)
        Me.btn_transform_scale.Name = "btn_transform_scale"
        Me.btn_transform_scale.Size = New System.Drawing.Size(80, 60)
        Me.btn_transform_scale.TabIndex = 507
        Me.btn_transform_scale.TabStop = False
        Me.btn_transform_scale.Visible = False
        Me.btn_transform_move._alternativtext = ""
        Me.btn_transform_move._controltag = "transform_move"
        Me.btn_transform_move._resourcefile = "img_move"
        Me.btn_transform_move._rotation = 0.0R
        Me.btn_transform_move._sprachtag = "btn_transform_move"
        Me.btn_transform_move._tag2 = ""
        Me.btn_transform_move.aktiv = False
        Me.btn_transform_move.BackgroundImage = CType(resources.GetObject("btn_transform_move.BackgroundImage"), System.Drawing.Image)
        Me.btn_transform_move.Location = New System.Drawing.Point(170, 65)
        Me.btn_transform_move.Name = "btn_transform_move"
        Me.btn_transform_move.Size = New System.Drawing.Size(80, 60)
        Me.btn_transform_move.TabIndex = 505
        Me.btn_transform_move.TabStop = False
        Me.btn_transform_move.Visible = False
        Me.btn_thread._alternativtext = ""
        Me.btn_thread._controltag = "thread"
        Me.btn_thread._resourcefile = "img_gewinde"
        Me.btn_thread._rotation = 0.0R
        Me.btn_thread._sprachtag = "btn_thread"
        Me.btn_thread._tag2 = ""
        Me.btn_thread.aktiv = False
        Me.btn_thread.BackgroundImage = CType(resources.GetObject("btn_thread.BackgroundImage"), System.Drawing.Image)
        Me.btn_thread.Location = New System.Drawing.Point(85, 250)
        Me.btn_thread.Name = "btn_thread"
        Me.btn_thread.Size = New System.Drawing.Size(80, 60)
        Me.btn_thread.TabIndex = 499
        Me.btn_thread.TabStop = False
        Me.btn_carve._alternativtext = ""
        Me.btn_carve._controltag = "carve"
        Me.btn_carve._resourcefile = "img_carve"
        Me.btn_carve._rotation = 0.0R
        Me.btn_carve._sprachtag = "btn_carve"
        Me.btn_carve._tag2 = ""
        Me.btn_carve.aktiv = False
        Me.btn_carve.BackgroundImage = CType(resources.GetObject("btn_carve.BackgroundImage"), System.Drawing.Image)
        Me.btn_carve.Location = New System.Drawing.Point(0, 247)
        Me.btn_carve.Name = "btn_carve"
        Me.btn_carve.Size = New System.Drawing.Size(80, 60)
        Me.btn_carve.TabIndex = 498
        Me.btn_carve.TabStop = False
        Me.btn_point_find_center._alternativtext = ""
        Me.btn_point_find_center._controltag = "center"
        Me.btn_point_find_center._resourcefile = "img_punkt_kreismitte"
        Me.btn_point_find_center._rotation = 0.0R
        Me.btn_point_find_center._sprachtag = "btn_point_find_center"
        Me.btn_point_find_center._tag2 = ""
        Me.btn_point_find_center.aktiv = False
        Me.btn_point_find_center.BackgroundImage = CType(resources.GetObject("btn_point_find_center.BackgroundImage"), System.Drawing.Image)
        Me.btn_point_find_center.Location = New System.Drawing.Point(320, 130)
        Me.btn_point_find_center.Name = "btn_point_find_center"
        Me.btn_point_find_center.Size = New System.Drawing.Size(60, 60)
        Me.btn_point_find_center.TabIndex = 496
        Me.btn_point_find_center.TabStop = False
        Me.btn_point_find_center.Visible = False
        Me.btn_point_intersection._alternativtext = ""
        Me.btn_point_intersection._controltag = "intersection"
        Me.btn_point_intersection._resourcefile = "img_schnittpunkt"
        Me.btn_point_intersection._rotation = 0.0R
        Me.btn_point_intersection._sprachtag = "btn_point_intersection"
        Me.btn_point_intersection._tag2 = ""
        Me.btn_point_intersection.aktiv = False
        Me.btn_point_intersection.BackgroundImage = CType(resources.GetObject("btn_point_intersection.BackgroundImage"), System.Drawing.Image)
        Me.btn_point_intersection.Location = New System.Drawing.Point(320, 65)
        Me.btn_point_intersection.Name = "btn_point_intersection"
        Me.btn_point_intersection.Size = New System.Drawing.Size(60, 60)
        Me.btn_point_intersection.TabIndex = 495
        Me.btn_point_intersection.TabStop = False
        Me.btn_point_intersection.Visible = False
        Me.btn_point_auto._alternativtext = ""
        Me.btn_point_auto._controltag = "auto"
        Me.btn_point_auto._resourcefile = "img_punkt_normal"
        Me.btn_point_auto._rotation = 0.0R
        Me.btn_point_auto._sprachtag = "btn_point_auto"
        Me.btn_point_auto._tag2 = ""
        Me.btn_point_auto.aktiv = False
        Me.btn_point_auto.BackgroundImage = CType(resources.GetObject("btn_point_auto.BackgroundImage"), System.Drawing.Image)
        Me.btn_point_auto.Location = New System.Drawing.Point(320, 0)
        Me.btn_point_auto.Name = "btn_point_auto"
        Me.btn_point_auto.Size = New System.Drawing.Size(60, 60)
        Me.btn_point_auto.TabIndex = 494
        Me.btn_point_auto.TabStop = False
        Me.btn_point_auto.Visible = False
        Me.btn_complete._alternativtext = ""
        Me.btn_complete._controltag = "complete"
        Me.btn_complete._resourcefile = "img_yes"
        Me.btn_complete._rotation = 0.0R
        Me.btn_complete._sprachtag = "btn_complete"
        Me.btn_complete._tag2 = ""
        Me.btn_complete.aktiv = False
        Me.btn_complete.BackgroundImage = CType(resources.GetObject("btn_complete.BackgroundImage"), System.Drawing.Image)
        Me.btn_complete.Location = New System.Drawing.Point(250, 125)
        Me.btn_complete.Name = "btn_complete"
        Me.btn_complete.Size = New System.Drawing.Size(60, 60)
        Me.btn_complete.TabIndex = 493
        Me.btn_complete.TabStop = False
        Me.btn_complete.Visible = False
        Me.btn_manual._alternativtext = ""
        Me.btn_manual._controltag = "manual"
        Me.btn_manual._resourcefile = "img_hand"
        Me.btn_manual._rotation = 0.0R
        Me.btn_manual._sprachtag = "btn_manual"
        Me.btn_manual._tag2 = ""
        Me.btn_manual.aktiv = False
        Me.btn_manual.BackgroundImage = CType(resources.GetObject("btn_manual.BackgroundImage"), System.Drawing.Image)
        Me.btn_manual.Location = New System.Drawing.Point(253, 61)
        Me.btn_manual.Name = "btn_manual"
        Me.btn_manual.Size = New System.Drawing.Size(60, 60)
        Me.btn_manual.TabIndex = 491
        Me.btn_manual.TabStop = False
        Me.btn_manual.Visible = False
        Me.btn_auto._alternativtext = ""
        Me.btn_auto._controltag = "auto"
        Me.btn_auto._resourcefile = "img_zahnrad"
        Me.btn_auto._rotation = 0.0R
        Me.btn_auto._sprachtag = "btn_auto"
        Me.btn_auto._tag2 = ""
        Me.btn_auto.aktiv = False
        Me.btn_auto.BackgroundImage = CType(resources.GetObject("btn_auto.BackgroundImage"), System.Drawing.Image)
        Me.btn_auto.Location = New System.Drawing.Point(255, 0)
        Me.btn_auto.Name = "btn_auto"
        Me.btn_auto.Size = New System.Drawing.Size(60, 60)
        Me.btn_auto.TabIndex = 488
        Me.btn_auto.TabStop = False
        Me.btn_auto.Visible = False
        Me.btn_right._alternativtext = ""
        Me.btn_right._controltag = "right"
        Me.btn_right._resourcefile = "img_links"
        Me.btn_right._rotation = 180.0R
        Me.btn_right._sprachtag = "btn_right"
        Me.btn_right._tag2 = ""
        Me.btn_right.aktiv = False
        Me.btn_right.BackgroundImage = CType(resources.GetObject("btn_right.BackgroundImage"), System.Drawing.Image)
        Me.btn_right.Location = New System.Drawing.Point(385, 125)
        Me.btn_right.Name = "btn_right"
        Me.btn_right.Size = New System.Drawing.Size(60, 60)
        Me.btn_right.TabIndex = 487
        Me.btn_right.TabStop = False
        Me.btn_right.Visible = False
        Me.btn_direct._alternativtext = ""
        Me.btn_direct._controltag = "direct"
        Me.btn_direct._resourcefile = "img_mitte"
        Me.btn_direct._rotation = 0.0R
        Me.btn_direct._sprachtag = "btn_direct"
        Me.btn_direct._tag2 = ""
        Me.btn_direct.aktiv = False
        Me.btn_direct.BackgroundImage = CType(resources.GetObject("btn_direct.BackgroundImage"), System.Drawing.Image)
        Me.btn_direct.Location = New System.Drawing.Point(385, 5)
        Me.btn_direct.Name = "btn_direct"
        Me.btn_direct.Size = New System.Drawing.Size(60, 60)
        Me.btn_direct.TabIndex = 486
        Me.btn_direct.TabStop = False
        Me.btn_direct.Visible = False
        Me.btn_left._alternativtext = ""
        Me.btn_left._controltag = "left"
        Me.btn_left._resourcefile = "img_links"
        Me.btn_left._rotation = 0.0R
        Me.btn_left._sprachtag = "btn_left"
        Me.btn_left._tag2 = ""
        Me.btn_left.aktiv = False
        Me.btn_left.BackgroundImage = CType(resources.GetObject("btn_left.BackgroundImage"), System.Drawing.Image)
        Me.btn_left.Location = New System.Drawing.Point(385, 65)
        Me.btn_left.Name = "btn_left"
        Me.btn_left.Size = New System.Drawing.Size(60, 60)
        Me.btn_left.TabIndex = 485
        Me.btn_left.TabStop = False
        Me.btn_left.Visible = False
        Me.btn_preview._alternativtext = ""
        Me.btn_preview._controltag = "preview"
        Me.btn_preview._resourcefile = "img_lupe"
        Me.btn_preview._rotation = 0.0R
        Me.btn_preview._sprachtag = "btn_preview"
        Me.btn_preview._tag2 = ""
        Me.btn_preview.aktiv = False
        Me.btn_preview.BackgroundImage = CType(resources.GetObject("btn_preview.BackgroundImage"), System.Drawing.Image)
        Me.btn_preview.Location = New System.Drawing.Point(0, 496)
        Me.btn_preview.Name = "btn_preview"
        Me.btn_preview.Size = New System.Drawing.Size(80, 60)
        Me.btn_preview.TabIndex = 484
        Me.btn_preview.TabStop = False
        Me.btn_zero._alternativtext = ""
        Me.btn_zero._controltag = "zero"
        Me.btn_zero._resourcefile = "img_nullpunkt"
        Me.btn_zero._rotation = 0.0R
        Me.btn_zero._sprachtag = "btn_zero"
        Me.btn_zero._tag2 = ""
        Me.btn_zero.aktiv = False
        Me.btn_zero.BackgroundImage = CType(resources.GetObject("btn_zero.BackgroundImage"), System.Drawing.Image)
        Me.btn_zero.Location = New System.Drawing.Point(0, 434)
        Me.btn_zero.Name = "btn_zero"
        Me.btn_zero.Size = New System.Drawing.Size(80, 60)
        Me.btn_zero.TabIndex = 483
        Me.btn_zero.TabStop = False
        Me.btn_code._alternativtext = ""
        Me.btn_code._controltag = "code"
        Me.btn_code._resourcefile = "img_code"
        Me.btn_code._rotation = 0.0R
        Me.btn_code._sprachtag = "btn_code"
        Me.btn_code._tag2 = ""
        Me.btn_code.aktiv = False
        Me.btn_code.BackgroundImage = CType(resources.GetObject("btn_code.BackgroundImage"), System.Drawing.Image)
        Me.btn_code.Location = New System.Drawing.Point(85, 310)
        Me.btn_code.Name = "btn_code"
        Me.btn_code.Size = New System.Drawing.Size(80, 60)
        Me.btn_code.TabIndex = 482
        Me.btn_code.TabStop = False
        Me.btn_text._alternativtext = ""
        Me.btn_text._controltag = "text"
        Me.btn_text._resourcefile = "img_text"
        Me.btn_text._rotation = 0.0R
        Me.btn_text._sprachtag = "btn_text"
        Me.btn_text._tag2 = ""
        Me.btn_text.aktiv = False
        Me.btn_text.BackgroundImage = CType(resources.GetObject("btn_text.BackgroundImage"), System.Drawing.Image)
        Me.btn_text.Location = New System.Drawing.Point(0, 372)
        Me.btn_text.Name = "btn_text"
        Me.btn_text.Size = New System.Drawing.Size(80, 60)
        Me.btn_text.TabIndex = 481
        Me.btn_text.TabStop = False
        Me.btn_circular_pocket._alternativtext = ""
        Me.btn_circular_pocket._controltag = "circular_pocket"
        Me.btn_circular_pocket._resourcefile = "img_kreistasche"
        Me.btn_circular_pocket._rotation = 0.0R
        Me.btn_circular_pocket._sprachtag = "btn_circular_pocket"
        Me.btn_circular_pocket._tag2 = ""
        Me.btn_circular_pocket.aktiv = False
        Me.btn_circular_pocket.BackgroundImage = CType(resources.GetObject("btn_circular_pocket.BackgroundImage"), System.Drawing.Image)
        Me.btn_circular_pocket.Location = New System.Drawing.Point(85, 180)
        Me.btn_circular_pocket.Name = "btn_circular_pocket"
        Me.btn_circular_pocket.Size = New System.Drawing.Size(80, 60)
        Me.btn_circular_pocket.TabIndex = 479
        Me.btn_circular_pocket.TabStop = False
        Me.btn_drill._alternativtext = ""
        Me.btn_drill._controltag = "drill"
        Me.btn_drill._resourcefile = "img_bohrung"
        Me.btn_drill._rotation = 0.0R
        Me.btn_drill._sprachtag = "btn_drill"
        Me.btn_drill._tag2 = ""
        Me.btn_drill.AccessibleDescription = ""
        Me.btn_drill.aktiv = False
        Me.btn_drill.BackgroundImage = CType(resources.GetObject("btn_drill.BackgroundImage"), System.Drawing.Image)
        Me.btn_drill.Location = New System.Drawing.Point(85, 125)
        Me.btn_drill.Name = "btn_drill"
        Me.btn_drill.Size = New System.Drawing.Size(80, 60)
        Me.btn_drill.TabIndex = 478
        Me.btn_drill.TabStop = False
        Me.btn_inside._alternativtext = ""
        Me.btn_inside._controltag = "inside"
        Me.btn_inside._resourcefile = "img_ausschnitt"
        Me.btn_inside._rotation = 0.0R
        Me.btn_inside._sprachtag = "btn_inside"
        Me.btn_inside._tag2 = ""
        Me.btn_inside.aktiv = False
        Me.btn_inside.BackgroundImage = CType(resources.GetObject("btn_inside.BackgroundImage"), System.Drawing.Image)
        Me.btn_inside.Location = New System.Drawing.Point(0, 124)
        Me.btn_inside.Name = "btn_inside"
        Me.btn_inside.Size = New System.Drawing.Size(80, 60)
        Me.btn_inside.TabIndex = 477
        Me.btn_inside.TabStop = False
        Me.btn_outside._alternativtext = ""
        Me.btn_outside._controltag = "outside"
        Me.btn_outside._resourcefile = "img_teil"
        Me.btn_outside._rotation = 0.0R
        Me.btn_outside._sprachtag = "btn_outside"
        Me.btn_outside._tag2 = ""
        Me.btn_outside.aktiv = False
        Me.btn_outside.BackgroundImage = CType(resources.GetObject("btn_outside.BackgroundImage"), System.Drawing.Image)
        Me.btn_outside.Location = New System.Drawing.Point(0, 62)
        Me.btn_outside.Name = "btn_outside"
        Me.btn_outside.Size = New System.Drawing.Size(80, 60)
        Me.btn_outside.TabIndex = 476
        Me.btn_outside.TabStop = False
        Me.btn_select._alternativtext = ""
        Me.btn_select._controltag = "selektieren"
        Me.btn_select._resourcefile = "img_cursor"
        Me.btn_select._rotation = 0.0R
        Me.btn_select._sprachtag = "btn_select"
        Me.btn_select._tag2 = ""
        Me.btn_select.aktiv = False
        Me.btn_select.BackgroundImage = CType(resources.GetObject("btn_select.BackgroundImage"), System.Drawing.Image)
        Me.btn_select.Location = New System.Drawing.Point(170, 0)
        Me.btn_select.Name = "btn_select"
        Me.btn_select.Size = New System.Drawing.Size(80, 60)
        Me.btn_select.TabIndex = 475
        Me.btn_select.TabStop = False
        Me.btn_select.Visible = False
        Me.btn_engraving._alternativtext = ""
        Me.btn_engraving._controltag = "engraving"
        Me.btn_engraving._resourcefile = "img_gravur"
        Me.btn_engraving._rotation = 0.0R
        Me.btn_engraving._sprachtag = "btn_engraving"
        Me.btn_engraving._tag2 = ""
        Me.btn_engraving.AccessibleDescription = ""
        Me.btn_engraving.aktiv = False
        Me.btn_engraving.BackgroundImage = CType(resources.GetObject("btn_engraving.BackgroundImage"), System.Drawing.Image)
        Me.btn_engraving.Location = New System.Drawing.Point(0, 185)
        Me.btn_engraving.Name = "btn_engraving"
        Me.btn_engraving.Size = New System.Drawing.Size(80, 60)
        Me.btn_engraving.TabIndex = 472
        Me.btn_engraving.TabStop = False
        'Anzeige
        Me.Anzeige.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Anzeige.BackColor = System.Drawing.Color.White
        Me.Anzeige.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.Anzeige.ImageLocation = ""
        Me.Anzeige.Location = New System.Drawing.Point(0, 0)
        Me.Anzeige.Margin = New System.Windows.Forms.Padding(0)
        Me.Anzeige.Name = "Anzeige"
        Me.Anzeige.Size = New System.Drawing.Size(1258, 631)
        Me.Anzeige.TabIndex = 2
        Me.Anzeige.TabStop = False
        'tab_setup
        Me.tab_setup._controltag = ""
        Me.tab_setup._sprachtag = ""
        Me.tab_setup.BackColor = System.Drawing.Color.White
        Me.tab_setup.Controls.Add(Me.tab_einstellungen2)
        Me.tab_setup.Location = New System.Drawing.Point(4, 24)
        Me.tab_setup.Name = "tab_setup"
        Me.tab_setup.Size = New System.Drawing.Size(1258, 631)
        Me.tab_setup.TabIndex = 3
        Me.tab_setup.Text = "Einstellungen"
        Me.tab_setup.UseVisualStyleBackColor = True
        'tab_einstellungen2
        Me.tab_einstellungen2._controltag = ""
        Me.tab_einstellungen2._sprachtag = ""
        Me.tab_einstellungen2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tab_einstellungen2.Controls.Add(Me.tab_basics)
        Me.tab_einstellungen2.Controls.Add(Me.tab_programs)
        Me.tab_einstellungen2.Controls.Add(Me.tab_controller)
        Me.tab_einstellungen2.Location = New System.Drawing.Point(5, 5)
        Me.tab_einstellungen2.Name = "tab_einstellungen2"
        Me.tab_einstellungen2.SelectedIndex = 0
        Me.tab_einstellungen2.Size = New System.Drawing.Size(1250, 623)
        Me.tab_einstellungen2.TabIndex = 1034
        Me.tab_einstellungen2.TabStop = False
        'tab_basics
        Me.tab_basics._controltag = ""
        Me.tab_basics._sprachtag = ""
        Me.tab_basics.BackColor = System.Drawing.Color.White
        Me.tab_basics.Controls.Add(Me.lst_length_unit_drawing)
        Me.tab_basics.Controls.Add(Me.lst_baselanguage)
        Me.tab_basics.Controls.Add(Me.lst_length_unit_stl)
        Me.tab_basics.Controls.Add(Me.lst_language)
        Me.tab_basics.Controls.Add(Me.lst_cut_direction)
        Me.tab_basics.Controls.Add(Me.lst_z_zero)
        Me.tab_basics.Controls.Add(Me.lst_length_unit_calleza)
        Me.tab_basics.Controls.Add(Me.lst_end)
        Me.tab_basics.Controls.Add(Me.lst_start)
        Me.tab_basics.Controls.Add(Me.lst_feed_unit_calleza)
        Me.tab_basics.Controls.Add(Me.ud_clearance_plane)
        Me.tab_basics.Location = New System.Drawing.Point(4, 24)
        Me.tab_basics.Name = "tab_basics"
        Me.tab_basics.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_basics.Size = New System.Drawing.Size(1242, 595)
        Me.tab_basics.TabIndex = 1
        Me.tab_basics.Text = "Grundeinstellungen"
        'lst_length_unit_drawing
        Me.lst_length_unit_drawing._controltag = "length unit drawing"
        Me.lst_length_unit_drawing._sprachtag = "lst_length_unit_drawing"
        Me.lst_length_unit_drawing._textboxsize = 220
        Me.lst_length_unit_drawing._typ = my_dropdown.e_dropdown.regular
        Me.lst_length_unit_drawing.BackColor = System.Drawing.Color.White
        Me.lst_length_unit_drawing.Location = New System.Drawing.Point(5, 80)
        Me.lst_length_unit_drawing.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_length_unit_drawing.Name = "lst_length_unit_drawing"
        Me.lst_length_unit_drawing.Size = New System.Drawing.Size(480, 21)
        Me.lst_length_unit_drawing.TabIndex = 1030
        'lst_baselanguage
        Me.lst_baselanguage._controltag = "baselanguage"
        Me.lst_baselanguage._sprachtag = "lst_baselanguage"
        Me.lst_baselanguage._textboxsize = 220
        Me.lst_baselanguage._typ = my_dropdown.e_dropdown.regular
        Me.lst_baselanguage.BackColor = System.Drawing.Color.White
        Me.lst_baselanguage.Location = New System.Drawing.Point(5, 30)
        Me.lst_baselanguage.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_baselanguage.Name = "lst_baselanguage"
        Me.lst_baselanguage.Size = New System.Drawing.Size(480, 21)
        Me.lst_baselanguage.TabIndex = 1059
        'lst_length_unit_stl
        Me.lst_length_unit_stl._controltag = "length unit stl"
        Me.lst_length_unit_stl._sprachtag = "lst_length_unit_stl"
        Me.lst_length_unit_stl._textboxsize = 220
        Me.lst_length_unit_stl._typ = my_dropdown.e_dropdown.regular
        Me.lst_length_unit_stl.BackColor = System.Drawing.Color.White
        Me.lst_length_unit_stl.Location = New System.Drawing.Point(5, 105)
        Me.lst_length_unit_stl.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_length_unit_stl.Name = "lst_length_unit_stl"
        Me.lst_length_unit_stl.Size = New System.Drawing.Size(480, 21)
        Me.lst_length_unit_stl.TabIndex = 1058
        'lst_language
        Me.lst_language._controltag = "language"
        Me.lst_language._sprachtag = "lst_language"
        Me.lst_language._textboxsize = 220
        Me.lst_language._typ = my_dropdown.e_dropdown.regular
        Me.lst_language.BackColor = System.Drawing.Color.White
        Me.lst_language.Location = New System.Drawing.Point(5, 5)
        Me.lst_language.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_language.Name = "lst_language"
        Me.lst_language.Size = New System.Drawing.Size(480, 21)
        Me.lst_language.TabIndex = 1057
        'lst_cut_direction
        Me.lst_cut_direction._controltag = "cut direction"
        Me.lst_cut_direction._sprachtag = "lst_cut_direction"
        Me.lst_cut_direction._textboxsize = 220
        Me.lst_cut_direction._typ = my_dropdown.e_dropdown.regular
        Me.lst_cut_direction.BackColor = System.Drawing.Color.White
        Me.lst_cut_direction.Location = New System.Drawing.Point(5, 180)
        Me.lst_cut_direction.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_cut_direction.Name = "lst_cut_direction"
        Me.lst_cut_direction.Size = New System.Drawing.Size(480, 21)
        Me.lst_cut_direction.TabIndex = 1055
        'lst_z_zero
        Me.lst_z_zero._controltag = "z zero"
        Me.lst_z_zero._sprachtag = "lst_z_zero"
        Me.lst_z_zero._textboxsize = 220
        Me.lst_z_zero._typ = my_dropdown.e_dropdown.regular
        Me.lst_z_zero.BackColor = System.Drawing.Color.White
        Me.lst_z_zero.Location = New System.Drawing.Point(5, 205)
        Me.lst_z_zero.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_z_zero.Name = "lst_z_zero"
        Me.lst_z_zero.Size = New System.Drawing.Size(480, 21)
        Me.lst_z_zero.TabIndex = 1054
        'lst_length_unit_calleza
        Me.lst_length_unit_calleza._controltag = "length unit calleza"
        Me.lst_length_unit_calleza._sprachtag = "lst_length_unit_calleza"
        Me.lst_length_unit_calleza._textboxsize = 220
        Me.lst_length_unit_calleza._typ = my_dropdown.e_dropdown.regular
        Me.lst_length_unit_calleza.BackColor = System.Drawing.Color.White
        Me.lst_length_unit_calleza.Location = New System.Drawing.Point(5, 130)
        Me.lst_length_unit_calleza.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_length_unit_calleza.Name = "lst_length_unit_calleza"
        Me.lst_length_unit_calleza.Size = New System.Drawing.Size(480, 21)
        Me.lst_length_unit_calleza.TabIndex = 1036
        'lst_end
        Me.lst_end._controltag = "end"
        Me.lst_end._sprachtag = "lst_end"
        Me.lst_end._textboxsize = 220
        Me.lst_end._typ = my_dropdown.e_dropdown.regular
        Me.lst_end.BackColor = System.Drawing.Color.White
        Me.lst_end.Location = New System.Drawing.Point(5, 255)
        Me.lst_end.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_end.Name = "lst_end"
        Me.lst_end.Size = New System.Drawing.Size(480, 21)
        Me.lst_end.TabIndex = 1053
        'lst_start
        Me.lst_start._controltag = "start"
        Me.lst_start._sprachtag = "lst_start"
        Me.lst_start._textboxsize = 220
        Me.lst_start._typ = my_dropdown.e_dropdown.regular
        Me.lst_start.BackColor = System.Drawing.Color.White
        Me.lst_start.Location = New System.Drawing.Point(5, 230)
        Me.lst_start.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_start.Name = "lst_start"
        Me.lst_start.Size = New System.Drawing.Size(480, 21)
        Me.lst_start.TabIndex = 1052
        'lst_feed_unit_calleza
        Me.lst_feed_unit_calleza._controltag = "feed unit calleza"
        Me.lst_feed_unit_calleza._sprachtag = "lst_feed_unit_calleza"
        Me.lst_feed_unit_calleza._textboxsize = 220
        Me.lst_feed_unit_calleza._typ = my_dropdown.e_dropdown.regular
        Me.lst_feed_unit_calleza.BackColor = System.Drawing.Color.White
        Me.lst_feed_unit_calleza.Location = New System.Drawing.Point(5, 155)
        Me.lst_feed_unit_calleza.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_feed_unit_calleza.Name = "lst_feed_unit_calleza"
        Me.lst_feed_unit_calleza.Size = New System.Drawing.Size(480, 21)
        Me.lst_feed_unit_calleza.TabIndex = 1037
        'ud_clearance_plane
        Me.ud_clearance_plane._automatik = False
        Me.ud_clearance_plane._controltag = "clearance"
        Me.ud_clearance_plane._increase = -1.0R
        Me.ud_clearance_plane._max = 1000.0R
        Me.ud_clearance_plane._min = 0.0R
        Me.ud_clearance_plane._reihenfolgefeld = False
        Me.ud_clearance_plane._sprachtag = "ud_clearance_plane"
        Me.ud_clearance_plane._standard = 5.0R
        Me.ud_clearance_plane._textboxgröße = 220
        Me.ud_clearance_plane._unit = units.einheit.length
        Me.ud_clearance_plane._use_steps = True
        Me.ud_clearance_plane.BackColor = System.Drawing.Color.White
        Me.ud_clearance_plane.Location = New System.Drawing.Point(5, 55)
        Me.ud_clearance_plane.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_clearance_plane.Name = "ud_clearance_plane"
        Me.ud_clearance_plane.Size = New System.Drawing.Size(480, 25)
        Me.ud_clearance_plane.TabIndex = 1051
        'tab_programs
        Me.tab_programs._controltag = ""
        Me.tab_programs._sprachtag = ""
        Me.tab_programs.BackColor = System.Drawing.Color.White
        Me.tab_programs.Controls.Add(Me.tab_programs2)
        Me.tab_programs.Location = New System.Drawing.Point(4, 24)
        Me.tab_programs.Name = "tab_programs"
        Me.tab_programs.Size = New System.Drawing.Size(1242, 595)
        Me.tab_programs.TabIndex = 2
        Me.tab_programs.Text = "CNC Programm Erzeugung"
        'tab_programs2
        Me.tab_programs2._controltag = ""
        Me.tab_programs2._sprachtag = ""
        Me.tab_programs2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tab_programs2.Controls.Add(Me.tab_preset)
        Me.tab_programs2.Controls.Add(Me.tab_texts)
        Me.tab_programs2.Controls.Add(Me.tab_values)
        Me.tab_programs2.Controls.Add(Me.tab_commands)
        Me.tab_programs2.Controls.Add(Me.tab_formatting)
        Me.tab_programs2.Location = New System.Drawing.Point(5, 5)
        Me.tab_programs2.Multiline = True
        Me.tab_programs2.Name = "tab_programs2"
        Me.tab_programs2.SelectedIndex = 0
        Me.tab_programs2.Size = New System.Drawing.Size(1231, 590)
        Me.tab_programs2.TabIndex = 634
        'tab_preset
        Me.tab_preset._controltag = ""
        Me.tab_preset._sprachtag = ""
        Me.tab_preset.Controls.Add(Me.ct_postprocessor)
        Me.tab_preset.Controls.Add(Me.lst_feed_unit_controller)
        Me.tab_preset.Controls.Add(Me.lst_presets)
        Me.tab_preset.Controls.Add(Me.btn_pp_save)
        Me.tab_preset.Controls.Add(Me.lst_length_unit_controller)
        Me.tab_preset.Controls.Add(Me.chk_z_invert)
        Me.tab_preset.Controls.Add(Me.btn_pp_open)
        Me.tab_preset.Controls.Add(Me.edt_cnc_extension)
        Me.tab_preset.Controls.Add(Me.chk_ij_relative)
        Me.tab_preset.Controls.Add(Me.chk_use_arcs)
        Me.tab_preset.Location = New System.Drawing.Point(4, 24)
        Me.tab_preset.Name = "tab_preset"
        Me.tab_preset.Size = New System.Drawing.Size(1223, 562)
        Me.tab_preset.TabIndex = 4
        Me.tab_preset.Text = "Voreinstellungen"
        Me.tab_preset.UseVisualStyleBackColor = True
        'ct_postprocessor
        Me.ct_postprocessor._controltag = ""
        Me.ct_postprocessor._document = ""
        Me.ct_postprocessor._sprachtag = "tab_preset_tip"
        Me.ct_postprocessor.BackColor = System.Drawing.Color.White
        Me.ct_postprocessor.has_scrollbar = False
        Me.ct_postprocessor.Location = New System.Drawing.Point(325, 5)
        Me.ct_postprocessor.Name = "ct_postprocessor"
        Me.ct_postprocessor.Size = New System.Drawing.Size(890, 550)
        Me.ct_postprocessor.TabIndex = 1042
        'lst_feed_unit_controller
        Me.lst_feed_unit_controller._controltag = "feed unit controller"
        Me.lst_feed_unit_controller._sprachtag = "lst_feed_unit_controller"
        Me.lst_feed_unit_controller._textboxsize = 150
        Me.lst_feed_unit_controller._typ = my_dropdown.e_dropdown.regular
        Me.lst_feed_unit_controller.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lst_feed_unit_controller.BackColor = System.Drawing.Color.White
        Me.lst_feed_unit_controller.Location = New System.Drawing.Point(5, 395)
        Me.lst_feed_unit_controller.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_feed_unit_controller.Name = "lst_feed_unit_controller"
        Me.lst_feed_unit_controller.Size = New System.Drawing.Size(315, 21)
        Me.lst_feed_unit_controller.TabIndex = 1041
        'lst_presets
        Me.lst_presets._controltag = "presets"
        Me.lst_presets._sprachtag = ""
        Me.lst_presets.a_checkboxes = 0
        Me.lst_presets.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lst_presets.BackColor = System.Drawing.Color.White
        Me.lst_presets.Location = New System.Drawing.Point(5, 5)
        Me.lst_presets.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_presets.Name = "lst_presets"
        Me.lst_presets.Size = New System.Drawing.Size(315, 357)
        Me.lst_presets.TabIndex = 0
        'btn_pp_save
        Me.btn_pp_save._alternativtext = ""
        Me.btn_pp_save._controltag = "save"
        Me.btn_pp_save._resourcefile = ""
        Me.btn_pp_save._rotation = 0.0R
        Me.btn_pp_save._sprachtag = "btn_pp_save"
        Me.btn_pp_save._tag2 = ""
        Me.btn_pp_save.aktiv = False
        Me.btn_pp_save.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_pp_save.BackgroundImage = CType(resources.GetObject("btn_pp_save.BackgroundImage"), System.Drawing.Image)
        Me.btn_pp_save.Location = New System.Drawing.Point(165, 525)
        Me.btn_pp_save.Name = "btn_pp_save"
        Me.btn_pp_save.Size = New System.Drawing.Size(155, 30)
        Me.btn_pp_save.TabIndex = 649
        Me.btn_pp_save.TabStop = False
        'lst_length_unit_controller
        Me.lst_length_unit_controller._controltag = "length unit controller"
        Me.lst_length_unit_controller._sprachtag = "lst_length_unit_controller"
        Me.lst_length_unit_controller._textboxsize = 150
        Me.lst_length_unit_controller._typ = my_dropdown.e_dropdown.regular
        Me.lst_length_unit_controller.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lst_length_unit_controller.BackColor = System.Drawing.Color.White
        Me.lst_length_unit_controller.Location = New System.Drawing.Point(5, 370)
        Me.lst_length_unit_controller.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_length_unit_controller.Name = "lst_length_unit_controller"
        Me.lst_length_unit_controller.Size = New System.Drawing.Size(315, 21)
        Me.lst_length_unit_controller.TabIndex = 1040
        'chk_z_invert
        Me.chk_z_invert._alignment = e_checkboxalign.right
        Me.chk_z_invert._alternativtext = ""
        Me.chk_z_invert._controltag = "z invert"
        Me.chk_z_invert._sprachtag = "chk_z_invert;Z"
        Me.chk_z_invert._standard = False
        Me.chk_z_invert.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_z_invert.BackColor = System.Drawing.Color.White
        Me.chk_z_invert.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_z_invert.Location = New System.Drawing.Point(5, 495)
        Me.chk_z_invert.Name = "chk_z_invert"
        Me.chk_z_invert.Size = New System.Drawing.Size(315, 25)
        Me.chk_z_invert.TabIndex = 420
        'btn_pp_open
        Me.btn_pp_open._alternativtext = ""
        Me.btn_pp_open._controltag = "open"
        Me.btn_pp_open._resourcefile = ""
        Me.btn_pp_open._rotation = 0.0R
        Me.btn_pp_open._sprachtag = "btn_pp_open"
        Me.btn_pp_open._tag2 = ""
        Me.btn_pp_open.aktiv = False
        Me.btn_pp_open.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_pp_open.BackgroundImage = CType(resources.GetObject("btn_pp_open.BackgroundImage"), System.Drawing.Image)
        Me.btn_pp_open.Location = New System.Drawing.Point(5, 525)
        Me.btn_pp_open.Name = "btn_pp_open"
        Me.btn_pp_open.Size = New System.Drawing.Size(155, 30)
        Me.btn_pp_open.TabIndex = 648
        Me.btn_pp_open.TabStop = False
        'edt_cnc_extension
        Me.edt_cnc_extension._controltag = ""
        Me.edt_cnc_extension._sprachtag = "edt_cnc_extension"
        Me.edt_cnc_extension._textboxgröße = 170
        Me.edt_cnc_extension.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.edt_cnc_extension.BackColor = System.Drawing.Color.White
        Me.edt_cnc_extension.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_cnc_extension.Location = New System.Drawing.Point(5, 420)
        Me.edt_cnc_extension.Name = "edt_cnc_extension"
        Me.edt_cnc_extension.Size = New System.Drawing.Size(315, 21)
        Me.edt_cnc_extension.TabIndex = 409
        'chk_ij_relative
        Me.chk_ij_relative._alignment = e_checkboxalign.right
        Me.chk_ij_relative._alternativtext = ""
        Me.chk_ij_relative._controltag = "ij relative"
        Me.chk_ij_relative._sprachtag = "chk_ij_relative"
        Me.chk_ij_relative._standard = False
        Me.chk_ij_relative.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_ij_relative.BackColor = System.Drawing.Color.White
        Me.chk_ij_relative.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_ij_relative.Location = New System.Drawing.Point(5, 470)
        Me.chk_ij_relative.Name = "chk_ij_relative"
        Me.chk_ij_relative.Size = New System.Drawing.Size(315, 25)
        Me.chk_ij_relative.TabIndex = 647
        'chk_use_arcs
        Me.chk_use_arcs._alignment = e_checkboxalign.right
        Me.chk_use_arcs._alternativtext = ""
        Me.chk_use_arcs._controltag = "use arcs"
        Me.chk_use_arcs._sprachtag = "chk_use_arcs"
        Me.chk_use_arcs._standard = False
        Me.chk_use_arcs.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chk_use_arcs.BackColor = System.Drawing.Color.White
        Me.chk_use_arcs.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_use_arcs.Location = New System.Drawing.Point(5, 445)
        Me.chk_use_arcs.Name = "chk_use_arcs"
        Me.chk_use_arcs.Size = New System.Drawing.Size(315, 25)
        Me.chk_use_arcs.TabIndex = 646
        'tab_texts
        Me.tab_texts._controltag = ""
        Me.tab_texts._sprachtag = ""
        Me.tab_texts.Controls.Add(Me.TabControl1)
        Me.tab_texts.Location = New System.Drawing.Point(4, 22)
        Me.tab_texts.Name = "tab_texts"
        Me.tab_texts.Size = New System.Drawing.Size(1223, 566)
        Me.tab_texts.TabIndex = 1
        Me.tab_texts.Text = "Texte"
        Me.tab_texts.UseVisualStyleBackColor = True
        'TabControl1
        Me.TabControl1._controltag = ""
        Me.TabControl1._sprachtag = ""
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.tab_prog_start)
        Me.TabControl1.Controls.Add(Me.tab_prog_end)
        Me.TabControl1.Controls.Add(Me.tab_operation_start)
        Me.TabControl1.Controls.Add(Me.tab_tool_change)
        Me.TabControl1.Controls.Add(Me.tab_laser)
        Me.TabControl1.Location = New System.Drawing.Point(5, 5)
        Me.TabControl1.Multiline = True
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1211, 554)
        Me.TabControl1.TabIndex = 633
        'tab_prog_start
        Me.tab_prog_start._controltag = ""
        Me.tab_prog_start._sprachtag = ""
        Me.tab_prog_start.BackColor = System.Drawing.Color.White
        Me.tab_prog_start.Controls.Add(Me.ct_prog_start)
        Me.tab_prog_start.Controls.Add(Me.edt_program_start)
        Me.tab_prog_start.Location = New System.Drawing.Point(4, 24)
        Me.tab_prog_start.Name = "tab_prog_start"
        Me.tab_prog_start.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_prog_start.Size = New System.Drawing.Size(1203, 526)
        Me.tab_prog_start.TabIndex = 0
        Me.tab_prog_start.Text = "Programm Anfang"
        'ct_prog_start
        Me.ct_prog_start._controltag = ""
        Me.ct_prog_start._document = ""
        Me.ct_prog_start._sprachtag = "tab_prog_start_tip"
        Me.ct_prog_start.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ct_prog_start.has_scrollbar = False
        Me.ct_prog_start.Location = New System.Drawing.Point(610, 5)
        Me.ct_prog_start.Name = "ct_prog_start"
        Me.ct_prog_start.Size = New System.Drawing.Size(590, 519)
        Me.ct_prog_start.TabIndex = 633
        'edt_program_start
        Me.edt_program_start._controltag = ""
        Me.edt_program_start._sprachtag = ""
        Me.edt_program_start.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.edt_program_start.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_program_start.Location = New System.Drawing.Point(3, 3)
        Me.edt_program_start.Multiline = True
        Me.edt_program_start.Name = "edt_program_start"
        Me.edt_program_start.Size = New System.Drawing.Size(600, 518)
        Me.edt_program_start.TabIndex = 632
        Me.edt_program_start.WordWrap = False
        'tab_prog_end
        Me.tab_prog_end._controltag = ""
        Me.tab_prog_end._sprachtag = ""
        Me.tab_prog_end.BackColor = System.Drawing.Color.White
        Me.tab_prog_end.Controls.Add(Me.ct_prog_end)
        Me.tab_prog_end.Controls.Add(Me.edt_program_end)
        Me.tab_prog_end.Location = New System.Drawing.Point(4, 22)
        Me.tab_prog_end.Name = "tab_prog_end"
        Me.tab_prog_end.Size = New System.Drawing.Size(1203, 528)
        Me.tab_prog_end.TabIndex = 2
        Me.tab_prog_end.Text = "Programm Ende"
        'ct_prog_end
        Me.ct_prog_end._controltag = ""
        Me.ct_prog_end._document = ""
        Me.ct_prog_end._sprachtag = "tab_prog_end_tip"
        Me.ct_prog_end.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ct_prog_end.has_scrollbar = False
        Me.ct_prog_end.Location = New System.Drawing.Point(610, 5)
        Me.ct_prog_end.Name = "ct_prog_end"
        Me.ct_prog_end.Size = New System.Drawing.Size(590, 521)
        Me.ct_prog_end.TabIndex = 634
        'edt_program_end
        Me.edt_program_end._controltag = ""
        Me.edt_program_end._sprachtag = ""
        Me.edt_program_end.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.edt_program_end.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_program_end.Location = New System.Drawing.Point(3, 3)
        Me.edt_program_end.Multiline = True
        Me.edt_program_end.Name = "edt_program_end"
        Me.edt_program_end.Size = New System.Drawing.Size(600, 520)
        Me.edt_program_end.TabIndex = 633
        Me.edt_program_end.WordWrap = False
        'tab_operation_start
        Me.tab_operation_start._controltag = ""
        Me.tab_operation_start._sprachtag = ""
        Me.tab_operation_start.BackColor = System.Drawing.Color.White
        Me.tab_operation_start.Controls.Add(Me.ct_operation_start)
        Me.tab_operation_start.Controls.Add(Me.edt_operation_start)
        Me.tab_operation_start.Location = New System.Drawing.Point(4, 22)
        Me.tab_operation_start.Name = "tab_operation_start"
        Me.tab_operation_start.Size = New System.Drawing.Size(1203, 528)
        Me.tab_operation_start.TabIndex = 7
        Me.tab_operation_start.Text = "Arbeitsgang Start"
        'ct_operation_start
        Me.ct_operation_start._controltag = ""
        Me.ct_operation_start._document = ""
        Me.ct_operation_start._sprachtag = "tab_operation_start_tip"
        Me.ct_operation_start.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ct_operation_start.has_scrollbar = False
        Me.ct_operation_start.Location = New System.Drawing.Point(610, 5)
        Me.ct_operation_start.Name = "ct_operation_start"
        Me.ct_operation_start.Size = New System.Drawing.Size(590, 521)
        Me.ct_operation_start.TabIndex = 635
        'edt_operation_start
        Me.edt_operation_start._controltag = ""
        Me.edt_operation_start._sprachtag = ""
        Me.edt_operation_start.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.edt_operation_start.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_operation_start.Location = New System.Drawing.Point(3, 3)
        Me.edt_operation_start.Multiline = True
        Me.edt_operation_start.Name = "edt_operation_start"
        Me.edt_operation_start.Size = New System.Drawing.Size(600, 520)
        Me.edt_operation_start.TabIndex = 634
        Me.edt_operation_start.WordWrap = False
        'tab_tool_change
        Me.tab_tool_change._controltag = ""
        Me.tab_tool_change._sprachtag = "tab_tool_change"
        Me.tab_tool_change.BackColor = System.Drawing.Color.White
        Me.tab_tool_change.Controls.Add(Me.ct_tool_change)
        Me.tab_tool_change.Controls.Add(Me.edt_tool_change)
        Me.tab_tool_change.Location = New System.Drawing.Point(4, 22)
        Me.tab_tool_change.Name = "tab_tool_change"
        Me.tab_tool_change.Size = New System.Drawing.Size(1203, 528)
        Me.tab_tool_change.TabIndex = 3
        Me.tab_tool_change.Text = "Werkzeugwechsel"
        'ct_tool_change
        Me.ct_tool_change._controltag = ""
        Me.ct_tool_change._document = ""
        Me.ct_tool_change._sprachtag = "tab_tool_change_tip"
        Me.ct_tool_change.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ct_tool_change.has_scrollbar = False
        Me.ct_tool_change.Location = New System.Drawing.Point(610, 5)
        Me.ct_tool_change.Name = "ct_tool_change"
        Me.ct_tool_change.Size = New System.Drawing.Size(590, 521)
        Me.ct_tool_change.TabIndex = 635
        'edt_tool_change
        Me.edt_tool_change._controltag = ""
        Me.edt_tool_change._sprachtag = ""
        Me.edt_tool_change.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.edt_tool_change.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_tool_change.Location = New System.Drawing.Point(3, 3)
        Me.edt_tool_change.Multiline = True
        Me.edt_tool_change.Name = "edt_tool_change"
        Me.edt_tool_change.Size = New System.Drawing.Size(600, 520)
        Me.edt_tool_change.TabIndex = 634
        Me.edt_tool_change.WordWrap = False
        'tab_laser
        Me.tab_laser._controltag = ""
        Me.tab_laser._sprachtag = "tab_laser"
        Me.tab_laser.Controls.Add(Me.lbl_laser_off)
        Me.tab_laser.Controls.Add(Me.lbl_laser_on)
        Me.tab_laser.Controls.Add(Me.ct_laser)
        Me.tab_laser.Controls.Add(Me.edt_laser_off)
        Me.tab_laser.Controls.Add(Me.edt_laser_on)
        Me.tab_laser.Location = New System.Drawing.Point(4, 22)
        Me.tab_laser.Name = "tab_laser"
        Me.tab_laser.Size = New System.Drawing.Size(1203, 528)
        Me.tab_laser.TabIndex = 8
        Me.tab_laser.Text = "Laser etc."
        Me.tab_laser.UseVisualStyleBackColor = True
        'lbl_laser_off
        Me.lbl_laser_off._sprachtag = "lbl_laser_off"
        Me.lbl_laser_off.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_laser_off.Location = New System.Drawing.Point(5, 260)
        Me.lbl_laser_off.Name = "lbl_laser_off"
        Me.lbl_laser_off.Size = New System.Drawing.Size(600, 25)
        Me.lbl_laser_off.TabIndex = 639
        Me.lbl_laser_off.Text = "Schnitt Ende:"
        Me.lbl_laser_off.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'lbl_laser_on
        Me.lbl_laser_on._sprachtag = "lbl_laser_on"
        Me.lbl_laser_on.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_laser_on.Location = New System.Drawing.Point(5, 0)
        Me.lbl_laser_on.Name = "lbl_laser_on"
        Me.lbl_laser_on.Size = New System.Drawing.Size(600, 25)
        Me.lbl_laser_on.TabIndex = 638
        Me.lbl_laser_on.Text = "Schnitt Anfang:"
        Me.lbl_laser_on.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        'ct_laser
        Me.ct_laser._controltag = ""
        Me.ct_laser._document = ""
        Me.ct_laser._sprachtag = "tab_laser_tip"
        Me.ct_laser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.ct_laser.has_scrollbar = False
        Me.ct_laser.Location = New System.Drawing.Point(610, 5)
        Me.ct_laser.Name = "ct_laser"
        Me.ct_laser.Size = New System.Drawing.Size(590, 521)
        Me.ct_laser.TabIndex = 637
        'edt_laser_off
        Me.edt_laser_off._controltag = ""
        Me.edt_laser_off._sprachtag = ""
        Me.edt_laser_off.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_laser_off.Location = New System.Drawing.Point(5, 285)
        Me.edt_laser_off.Multiline = True
        Me.edt_laser_off.Name = "edt_laser_off"
        Me.edt_laser_off.Size = New System.Drawing.Size(600, 231)
        Me.edt_laser_off.TabIndex = 636
        Me.edt_laser_off.WordWrap = False
        'edt_laser_on
        Me.edt_laser_on._controltag = ""
        Me.edt_laser_on._sprachtag = ""
        Me.edt_laser_on.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_laser_on.Location = New System.Drawing.Point(5, 25)
        Me.edt_laser_on.Multiline = True
        Me.edt_laser_on.Name = "edt_laser_on"
        Me.edt_laser_on.Size = New System.Drawing.Size(600, 231)
        Me.edt_laser_on.TabIndex = 635
        Me.edt_laser_on.WordWrap = False
        'tab_values
        Me.tab_values._controltag = ""
        Me.tab_values._sprachtag = ""
        Me.tab_values.BackColor = System.Drawing.Color.White
        Me.tab_values.Controls.Add(Me.ud_start_value_n)
        Me.tab_values.Controls.Add(Me.lbl_f_g00)
        Me.tab_values.Controls.Add(Me.edt_f_g00)
        Me.tab_values.Controls.Add(Me.chk_repeat_n)
        Me.tab_values.Controls.Add(Me.ud_order_n)
        Me.tab_values.Controls.Add(Me.ud_scale_n)
        Me.tab_values.Controls.Add(Me.edt_format_n)
        Me.tab_values.Controls.Add(Me.chk_enable_n)
        Me.tab_values.Controls.Add(Me.edt_name_n)
        Me.tab_values.Controls.Add(Me.lbl_n)
        Me.tab_values.Controls.Add(Me.lbl_down_z)
        Me.tab_values.Controls.Add(Me.lbl_up_z)
        Me.tab_values.Controls.Add(Me.lbl_up_down_z)
        Me.tab_values.Controls.Add(Me.chk_up_down_z)
        Me.tab_values.Controls.Add(Me.edt_down_z)
        Me.tab_values.Controls.Add(Me.edt_up_z)
        Me.tab_values.Controls.Add(Me.chk_repeat_s)
        Me.tab_values.Controls.Add(Me.chk_repeat_f)
        Me.tab_values.Controls.Add(Me.chk_repeat_j)
        Me.tab_values.Controls.Add(Me.chk_repeat_i)
        Me.tab_values.Controls.Add(Me.chk_repeat_z)
        Me.tab_values.Controls.Add(Me.chk_repeat_y)
        Me.tab_values.Controls.Add(Me.chk_repeat_x)
        Me.tab_values.Controls.Add(Me.ud_scale_s)
        Me.tab_values.Controls.Add(Me.ud_scale_f)
        Me.tab_values.Controls.Add(Me.ud_scale_j)
        Me.tab_values.Controls.Add(Me.ud_scale_i)
        Me.tab_values.Controls.Add(Me.ud_scale_z)
        Me.tab_values.Controls.Add(Me.ud_scale_y)
        Me.tab_values.Controls.Add(Me.ud_scale_x)
        Me.tab_values.Controls.Add(Me.edt_format_s)
        Me.tab_values.Controls.Add(Me.edt_format_f)
        Me.tab_values.Controls.Add(Me.edt_format_j)
        Me.tab_values.Controls.Add(Me.edt_format_i)
        Me.tab_values.Controls.Add(Me.edt_format_z)
        Me.tab_values.Controls.Add(Me.edt_format_y)
        Me.tab_values.Controls.Add(Me.edt_format_x)
        Me.tab_values.Controls.Add(Me.ud_order_s)
        Me.tab_values.Controls.Add(Me.ud_order_f)
        Me.tab_values.Controls.Add(Me.ud_order_j)
        Me.tab_values.Controls.Add(Me.ud_order_i)
        Me.tab_values.Controls.Add(Me.ud_order_z)
        Me.tab_values.Controls.Add(Me.ud_order_y)
        Me.tab_values.Controls.Add(Me.ud_order_x)
        Me.tab_values.Controls.Add(Me.chk_enable_s)
        Me.tab_values.Controls.Add(Me.chk_enable_f)
        Me.tab_values.Controls.Add(Me.chk_enable_j)
        Me.tab_values.Controls.Add(Me.chk_enable_i)
        Me.tab_values.Controls.Add(Me.chk_enable_z)
        Me.tab_values.Controls.Add(Me.chk_enable_y)
        Me.tab_values.Controls.Add(Me.chk_enable_x)
        Me.tab_values.Controls.Add(Me.edt_name_s)
        Me.tab_values.Controls.Add(Me.edt_name_f)
        Me.tab_values.Controls.Add(Me.edt_name_j)
        Me.tab_values.Controls.Add(Me.edt_name_i)
        Me.tab_values.Controls.Add(Me.edt_name_z)
        Me.tab_values.Controls.Add(Me.edt_name_y)
        Me.tab_values.Controls.Add(Me.edt_name_x)
        Me.tab_values.Controls.Add(Me.lbl_order)
        Me.tab_values.Controls.Add(Me.lbl_enable)
        Me.tab_values.Controls.Add(Me.lbl_repeat)
        Me.tab_values.Controls.Add(Me.lbl_start_value_n)
        Me.tab_values.Controls.Add(Me.lbl_scale)
        Me.tab_values.Controls.Add(Me.lbl_format)
        Me.tab_values.Controls.Add(Me.lbl_name)
        Me.tab_values.Controls.Add(Me.lbl_s)
        Me.tab_values.Controls.Add(Me.lbl_f)
        Me.tab_values.Controls.Add(Me.lbl_j)
        Me.tab_values.Controls.Add(Me.lbl_i)
        Me.tab_values.Controls.Add(Me.lbl_z)
        Me.tab_values.Controls.Add(Me.lbl_y)
        Me.tab_values.Controls.Add(Me.lbl_x)
        Me.tab_values.Location = New System.Drawing.Point(4, 22)
        Me.tab_values.Name = "tab_values"
        Me.tab_values.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_values.Size = New System.Drawing.Size(1223, 566)
        Me.tab_values.TabIndex = 0
        Me.tab_values.Text = "Werte"
        'ud_start_value_n
        Me.ud_start_value_n._automatik = False
        Me.ud_start_value_n._controltag = ""
        Me.ud_start_value_n._increase = -1.0R
        Me.ud_start_value_n._max = 100000.0R
        Me.ud_start_value_n._min = 0.0R
        Me.ud_start_value_n._reihenfolgefeld = False
        Me.ud_start_value_n._sprachtag = "lbl_start_value_n"
        Me.ud_start_value_n._standard = 1.0R
        Me.ud_start_value_n._textboxgröße = 80
        Me.ud_start_value_n._unit = units.einheit.int
        Me.ud_start_value_n._use_steps = False
        Me.ud_start_value_n.BackColor = System.Drawing.Color.White
        Me.ud_start_value_n.Location = New System.Drawing.Point(845, 180)
        Me.ud_start_value_n.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_start_value_n.Name = "ud_start_value_n"
        Me.ud_start_value_n.Size = New System.Drawing.Size(100, 25)
        Me.ud_start_value_n.TabIndex = 713
        'lbl_f_g00
        Me.lbl_f_g00._sprachtag = "lbl_f_g00"
        Me.lbl_f_g00.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_f_g00.Location = New System.Drawing.Point(425, 180)
        Me.lbl_f_g00.Name = "lbl_f_g00"
        Me.lbl_f_g00.Size = New System.Drawing.Size(205, 25)
        Me.lbl_f_g00.TabIndex = 712
        Me.lbl_f_g00.Text = "Positioniervorschub:"
        Me.lbl_f_g00.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        'edt_f_g00
        Me.edt_f_g00._controltag = ""
        Me.edt_f_g00._sprachtag = "lbl_f_g00"
        Me.edt_f_g00.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_f_g00.Location = New System.Drawing.Point(635, 180)
        Me.edt_f_g00.Name = "edt_f_g00"
        Me.edt_f_g00.Size = New System.Drawing.Size(100, 21)
        Me.edt_f_g00.TabIndex = 711
        'chk_repeat_n
        Me.chk_repeat_n._alignment = e_checkboxalign.center
        Me.chk_repeat_n._alternativtext = ""
        Me.chk_repeat_n._controltag = ""
        Me.chk_repeat_n._sprachtag = "lbl_repeat"
        Me.chk_repeat_n._standard = False
        Me.chk_repeat_n.BackColor = System.Drawing.Color.White
        Me.chk_repeat_n.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_repeat_n.Location = New System.Drawing.Point(845, 155)
    End Sub

End Class
