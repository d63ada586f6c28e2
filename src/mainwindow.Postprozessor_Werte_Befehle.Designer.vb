Partial Class mainwindow
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainwindow))
        '
        'chk_repeat_n
        '
        Me.chk_repeat_n.Name = "chk_repeat_n"
        Me.chk_repeat_n.Size = New System.Drawing.Size(100, 25)
        Me.chk_repeat_n.TabIndex = 710
        Me.chk_repeat_n.Visible = False
        '
        'ud_order_n
        '
        Me.ud_order_n._automatik = False
        Me.ud_order_n._controltag = ""
        Me.ud_order_n._increase = -1.0R
        Me.ud_order_n._max = 10.0R
        Me.ud_order_n._min = 1.0R
        Me.ud_order_n._reihenfolgefeld = False
        Me.ud_order_n._sprachtag = "lbl_order"
        Me.ud_order_n._standard = 8.0R
        Me.ud_order_n._textboxgröße = 80
        Me.ud_order_n._unit = Calleza.units.einheit.int
        Me.ud_order_n._use_steps = False
        Me.ud_order_n.BackColor = System.Drawing.Color.White
        Me.ud_order_n.Location = New System.Drawing.Point(845, 80)
        Me.ud_order_n.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_order_n.Name = "ud_order_n"
        Me.ud_order_n.Size = New System.Drawing.Size(100, 25)
        Me.ud_order_n.TabIndex = 708
        Me.ud_order_n.Visible = False
        '
        'ud_scale_n
        '
        Me.ud_scale_n._automatik = False
        Me.ud_scale_n._controltag = ""
        Me.ud_scale_n._increase = -1.0R
        Me.ud_scale_n._max = 1000.0R
        Me.ud_scale_n._min = -1000.0R
        Me.ud_scale_n._reihenfolgefeld = False
        Me.ud_scale_n._sprachtag = "lbl_scale"
        Me.ud_scale_n._standard = 1.0R
        Me.ud_scale_n._textboxgröße = 80
        Me.ud_scale_n._unit = Calleza.units.einheit.double_faktor
        Me.ud_scale_n._use_steps = False
        Me.ud_scale_n.BackColor = System.Drawing.Color.White
        Me.ud_scale_n.Location = New System.Drawing.Point(845, 105)
        Me.ud_scale_n.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scale_n.Name = "ud_scale_n"
        Me.ud_scale_n.Size = New System.Drawing.Size(100, 25)
        Me.ud_scale_n.TabIndex = 706
        '
        'edt_format_n
        '
        Me.edt_format_n._controltag = ""
        Me.edt_format_n._sprachtag = "lbl_format"
        Me.edt_format_n.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_format_n.Location = New System.Drawing.Point(845, 55)
        Me.edt_format_n.Name = "edt_format_n"
        Me.edt_format_n.Size = New System.Drawing.Size(100, 21)
        Me.edt_format_n.TabIndex = 705
        '
        'chk_enable_n
        '
        Me.chk_enable_n._alignment = Calleza.e_checkboxalign.center
        Me.chk_enable_n._alternativtext = ""
        Me.chk_enable_n._controltag = ""
        Me.chk_enable_n._sprachtag = "lbl_enable"
        Me.chk_enable_n._standard = True
        Me.chk_enable_n.BackColor = System.Drawing.Color.White
        Me.chk_enable_n.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_enable_n.Location = New System.Drawing.Point(845, 130)
        Me.chk_enable_n.Name = "chk_enable_n"
        Me.chk_enable_n.Size = New System.Drawing.Size(100, 25)
        Me.chk_enable_n.TabIndex = 704
        '
        'edt_name_n
        '
        Me.edt_name_n._controltag = ""
        Me.edt_name_n._sprachtag = "lbl_name"
        Me.edt_name_n.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name_n.Location = New System.Drawing.Point(845, 30)
        Me.edt_name_n.Name = "edt_name_n"
        Me.edt_name_n.Size = New System.Drawing.Size(100, 21)
        Me.edt_name_n.TabIndex = 703
        '
        'lbl_n
        '
        Me.lbl_n._sprachtag = "lbl_n"
        Me.lbl_n.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_n.Location = New System.Drawing.Point(845, 5)
        Me.lbl_n.Name = "lbl_n"
        Me.lbl_n.Size = New System.Drawing.Size(100, 25)
        Me.lbl_n.TabIndex = 702
        Me.lbl_n.Text = "N:"
        Me.lbl_n.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_down_z
        '
        Me.lbl_down_z._sprachtag = "lbl_down_z"
        Me.lbl_down_z.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_down_z.Location = New System.Drawing.Point(215, 230)
        Me.lbl_down_z.Name = "lbl_down_z"
        Me.lbl_down_z.Size = New System.Drawing.Size(100, 25)
        Me.lbl_down_z.TabIndex = 701
        Me.lbl_down_z.Text = "Runter:"
        Me.lbl_down_z.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_up_z
        '
        Me.lbl_up_z._sprachtag = "lbl_up_z"
        Me.lbl_up_z.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_up_z.Location = New System.Drawing.Point(215, 205)
        Me.lbl_up_z.Name = "lbl_up_z"
        Me.lbl_up_z.Size = New System.Drawing.Size(100, 25)
        Me.lbl_up_z.TabIndex = 700
        Me.lbl_up_z.Text = "Hoch:"
        Me.lbl_up_z.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_up_down_z
        '
        Me.lbl_up_down_z._sprachtag = "lbl_up_down_z"
        Me.lbl_up_down_z.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_up_down_z.Location = New System.Drawing.Point(215, 180)
        Me.lbl_up_down_z.Name = "lbl_up_down_z"
        Me.lbl_up_down_z.Size = New System.Drawing.Size(100, 25)
        Me.lbl_up_down_z.TabIndex = 699
        Me.lbl_up_down_z.Text = "Plotterachse:"
        Me.lbl_up_down_z.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'chk_up_down_z
        '
        Me.chk_up_down_z._alignment = Calleza.e_checkboxalign.center
        Me.chk_up_down_z._alternativtext = ""
        Me.chk_up_down_z._controltag = ""
        Me.chk_up_down_z._sprachtag = "lbl_up_down_z"
        Me.chk_up_down_z._standard = False
        Me.chk_up_down_z.BackColor = System.Drawing.Color.White
        Me.chk_up_down_z.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_up_down_z.Location = New System.Drawing.Point(320, 180)
        Me.chk_up_down_z.Name = "chk_up_down_z"
        Me.chk_up_down_z.Size = New System.Drawing.Size(100, 25)
        Me.chk_up_down_z.TabIndex = 698
        '
        'edt_down_z
        '
        Me.edt_down_z._controltag = ""
        Me.edt_down_z._sprachtag = "lbl_down_z"
        Me.edt_down_z.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_down_z.Location = New System.Drawing.Point(320, 230)
        Me.edt_down_z.Name = "edt_down_z"
        Me.edt_down_z.Size = New System.Drawing.Size(100, 21)
        Me.edt_down_z.TabIndex = 697
        '
        'edt_up_z
        '
        Me.edt_up_z._controltag = ""
        Me.edt_up_z._sprachtag = "lbl_up_z"
        Me.edt_up_z.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_up_z.Location = New System.Drawing.Point(320, 205)
        Me.edt_up_z.Name = "edt_up_z"
        Me.edt_up_z.Size = New System.Drawing.Size(100, 21)
        Me.edt_up_z.TabIndex = 696
        '
        'chk_repeat_s
        '
        Me.chk_repeat_s._alignment = Calleza.e_checkboxalign.center
        Me.chk_repeat_s._alternativtext = ""
        Me.chk_repeat_s._controltag = ""
        Me.chk_repeat_s._sprachtag = "lbl_repeat"
        Me.chk_repeat_s._standard = False
        Me.chk_repeat_s.BackColor = System.Drawing.Color.White
        Me.chk_repeat_s.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_repeat_s.Location = New System.Drawing.Point(740, 155)
        Me.chk_repeat_s.Name = "chk_repeat_s"
        Me.chk_repeat_s.Size = New System.Drawing.Size(100, 25)
        Me.chk_repeat_s.TabIndex = 695
        '
        'chk_repeat_f
        '
        Me.chk_repeat_f._alignment = Calleza.e_checkboxalign.center
        Me.chk_repeat_f._alternativtext = ""
        Me.chk_repeat_f._controltag = ""
        Me.chk_repeat_f._sprachtag = "lbl_repeat"
        Me.chk_repeat_f._standard = False
        Me.chk_repeat_f.BackColor = System.Drawing.Color.White
        Me.chk_repeat_f.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_repeat_f.Location = New System.Drawing.Point(635, 155)
        Me.chk_repeat_f.Name = "chk_repeat_f"
        Me.chk_repeat_f.Size = New System.Drawing.Size(100, 25)
        Me.chk_repeat_f.TabIndex = 694
        '
        'chk_repeat_j
        '
        Me.chk_repeat_j._alignment = Calleza.e_checkboxalign.center
        Me.chk_repeat_j._alternativtext = ""
        Me.chk_repeat_j._controltag = ""
        Me.chk_repeat_j._sprachtag = "lbl_repeat"
        Me.chk_repeat_j._standard = False
        Me.chk_repeat_j.BackColor = System.Drawing.Color.White
        Me.chk_repeat_j.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_repeat_j.Location = New System.Drawing.Point(530, 155)
        Me.chk_repeat_j.Name = "chk_repeat_j"
        Me.chk_repeat_j.Size = New System.Drawing.Size(100, 25)
        Me.chk_repeat_j.TabIndex = 693
        '
        'chk_repeat_i
        '
        Me.chk_repeat_i._alignment = Calleza.e_checkboxalign.center
        Me.chk_repeat_i._alternativtext = ""
        Me.chk_repeat_i._controltag = ""
        Me.chk_repeat_i._sprachtag = "lbl_repeat"
        Me.chk_repeat_i._standard = False
        Me.chk_repeat_i.BackColor = System.Drawing.Color.White
        Me.chk_repeat_i.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_repeat_i.Location = New System.Drawing.Point(425, 155)
        Me.chk_repeat_i.Name = "chk_repeat_i"
        Me.chk_repeat_i.Size = New System.Drawing.Size(100, 25)
        Me.chk_repeat_i.TabIndex = 692
        '
        'chk_repeat_z
        '
        Me.chk_repeat_z._alignment = Calleza.e_checkboxalign.center
        Me.chk_repeat_z._alternativtext = ""
        Me.chk_repeat_z._controltag = ""
        Me.chk_repeat_z._sprachtag = "lbl_repeat"
        Me.chk_repeat_z._standard = False
        Me.chk_repeat_z.BackColor = System.Drawing.Color.White
        Me.chk_repeat_z.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_repeat_z.Location = New System.Drawing.Point(320, 155)
        Me.chk_repeat_z.Name = "chk_repeat_z"
        Me.chk_repeat_z.Size = New System.Drawing.Size(100, 25)
        Me.chk_repeat_z.TabIndex = 691
        '
        'chk_repeat_y
        '
        Me.chk_repeat_y._alignment = Calleza.e_checkboxalign.center
        Me.chk_repeat_y._alternativtext = ""
        Me.chk_repeat_y._controltag = ""
        Me.chk_repeat_y._sprachtag = "lbl_repeat"
        Me.chk_repeat_y._standard = False
        Me.chk_repeat_y.BackColor = System.Drawing.Color.White
        Me.chk_repeat_y.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_repeat_y.Location = New System.Drawing.Point(215, 155)
        Me.chk_repeat_y.Name = "chk_repeat_y"
        Me.chk_repeat_y.Size = New System.Drawing.Size(100, 25)
        Me.chk_repeat_y.TabIndex = 690
        '
        'chk_repeat_x
        '
        Me.chk_repeat_x._alignment = Calleza.e_checkboxalign.center
        Me.chk_repeat_x._alternativtext = ""
        Me.chk_repeat_x._controltag = ""
        Me.chk_repeat_x._sprachtag = "lbl_repeat"
        Me.chk_repeat_x._standard = False
        Me.chk_repeat_x.BackColor = System.Drawing.Color.White
        Me.chk_repeat_x.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_repeat_x.Location = New System.Drawing.Point(110, 155)
        Me.chk_repeat_x.Name = "chk_repeat_x"
        Me.chk_repeat_x.Size = New System.Drawing.Size(100, 25)
        Me.chk_repeat_x.TabIndex = 689
        '
        'ud_scale_s
        '
        Me.ud_scale_s._automatik = False
        Me.ud_scale_s._controltag = ""
        Me.ud_scale_s._increase = -1.0R
        Me.ud_scale_s._max = 1000.0R
        Me.ud_scale_s._min = -1000.0R
        Me.ud_scale_s._reihenfolgefeld = False
        Me.ud_scale_s._sprachtag = "lbl_scale"
        Me.ud_scale_s._standard = 1.0R
        Me.ud_scale_s._textboxgröße = 80
        Me.ud_scale_s._unit = Calleza.units.einheit.double_faktor
        Me.ud_scale_s._use_steps = False
        Me.ud_scale_s.BackColor = System.Drawing.Color.White
        Me.ud_scale_s.Location = New System.Drawing.Point(740, 105)
        Me.ud_scale_s.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scale_s.Name = "ud_scale_s"
        Me.ud_scale_s.Size = New System.Drawing.Size(100, 25)
        Me.ud_scale_s.TabIndex = 674
        '
        'ud_scale_f
        '
        Me.ud_scale_f._automatik = False
        Me.ud_scale_f._controltag = ""
        Me.ud_scale_f._increase = -1.0R
        Me.ud_scale_f._max = 1000.0R
        Me.ud_scale_f._min = -1000.0R
        Me.ud_scale_f._reihenfolgefeld = False
        Me.ud_scale_f._sprachtag = "lbl_scale"
        Me.ud_scale_f._standard = 1.0R
        Me.ud_scale_f._textboxgröße = 80
        Me.ud_scale_f._unit = Calleza.units.einheit.double_faktor
        Me.ud_scale_f._use_steps = False
        Me.ud_scale_f.BackColor = System.Drawing.Color.White
        Me.ud_scale_f.Location = New System.Drawing.Point(635, 105)
        Me.ud_scale_f.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scale_f.Name = "ud_scale_f"
        Me.ud_scale_f.Size = New System.Drawing.Size(100, 25)
        Me.ud_scale_f.TabIndex = 673
        '
        'ud_scale_j
        '
        Me.ud_scale_j._automatik = False
        Me.ud_scale_j._controltag = ""
        Me.ud_scale_j._increase = -1.0R
        Me.ud_scale_j._max = 1000.0R
        Me.ud_scale_j._min = -1000.0R
        Me.ud_scale_j._reihenfolgefeld = False
        Me.ud_scale_j._sprachtag = "lbl_scale"
        Me.ud_scale_j._standard = 1.0R
        Me.ud_scale_j._textboxgröße = 80
        Me.ud_scale_j._unit = Calleza.units.einheit.double_faktor
        Me.ud_scale_j._use_steps = False
        Me.ud_scale_j.BackColor = System.Drawing.Color.White
        Me.ud_scale_j.Location = New System.Drawing.Point(530, 105)
        Me.ud_scale_j.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scale_j.Name = "ud_scale_j"
        Me.ud_scale_j.Size = New System.Drawing.Size(100, 25)
        Me.ud_scale_j.TabIndex = 672
        '
        'ud_scale_i
        '
        Me.ud_scale_i._automatik = False
        Me.ud_scale_i._controltag = ""
        Me.ud_scale_i._increase = -1.0R
        Me.ud_scale_i._max = 1000.0R
        Me.ud_scale_i._min = -1000.0R
        Me.ud_scale_i._reihenfolgefeld = False
        Me.ud_scale_i._sprachtag = "lbl_scale"
        Me.ud_scale_i._standard = 1.0R
        Me.ud_scale_i._textboxgröße = 80
        Me.ud_scale_i._unit = Calleza.units.einheit.double_faktor
        Me.ud_scale_i._use_steps = False
        Me.ud_scale_i.BackColor = System.Drawing.Color.White
        Me.ud_scale_i.Location = New System.Drawing.Point(425, 105)
        Me.ud_scale_i.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scale_i.Name = "ud_scale_i"
        Me.ud_scale_i.Size = New System.Drawing.Size(100, 25)
        Me.ud_scale_i.TabIndex = 671
        '
        'ud_scale_z
        '
        Me.ud_scale_z._automatik = False
        Me.ud_scale_z._controltag = "scale z"
        Me.ud_scale_z._increase = -1.0R
        Me.ud_scale_z._max = 1000.0R
        Me.ud_scale_z._min = -1000.0R
        Me.ud_scale_z._reihenfolgefeld = False
        Me.ud_scale_z._sprachtag = "lbl_scale"
        Me.ud_scale_z._standard = 1.0R
        Me.ud_scale_z._textboxgröße = 80
        Me.ud_scale_z._unit = Calleza.units.einheit.double_faktor
        Me.ud_scale_z._use_steps = False
        Me.ud_scale_z.BackColor = System.Drawing.Color.White
        Me.ud_scale_z.Location = New System.Drawing.Point(320, 105)
        Me.ud_scale_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scale_z.Name = "ud_scale_z"
        Me.ud_scale_z.Size = New System.Drawing.Size(100, 25)
        Me.ud_scale_z.TabIndex = 670
        '
        'ud_scale_y
        '
        Me.ud_scale_y._automatik = False
        Me.ud_scale_y._controltag = ""
        Me.ud_scale_y._increase = -1.0R
        Me.ud_scale_y._max = 1000.0R
        Me.ud_scale_y._min = -1000.0R
        Me.ud_scale_y._reihenfolgefeld = False
        Me.ud_scale_y._sprachtag = "lbl_scale"
        Me.ud_scale_y._standard = 1.0R
        Me.ud_scale_y._textboxgröße = 80
        Me.ud_scale_y._unit = Calleza.units.einheit.double_faktor
        Me.ud_scale_y._use_steps = False
        Me.ud_scale_y.BackColor = System.Drawing.Color.White
        Me.ud_scale_y.Location = New System.Drawing.Point(215, 105)
        Me.ud_scale_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scale_y.Name = "ud_scale_y"
        Me.ud_scale_y.Size = New System.Drawing.Size(100, 25)
        Me.ud_scale_y.TabIndex = 669
        '
        'ud_scale_x
        '
        Me.ud_scale_x._automatik = False
        Me.ud_scale_x._controltag = ""
        Me.ud_scale_x._increase = -1.0R
        Me.ud_scale_x._max = 1000.0R
        Me.ud_scale_x._min = -1000.0R
        Me.ud_scale_x._reihenfolgefeld = False
        Me.ud_scale_x._sprachtag = "lbl_scale"
        Me.ud_scale_x._standard = 1.0R
        Me.ud_scale_x._textboxgröße = 80
        Me.ud_scale_x._unit = Calleza.units.einheit.double_faktor
        Me.ud_scale_x._use_steps = False
        Me.ud_scale_x.BackColor = System.Drawing.Color.White
        Me.ud_scale_x.Location = New System.Drawing.Point(110, 105)
        Me.ud_scale_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scale_x.Name = "ud_scale_x"
        Me.ud_scale_x.Size = New System.Drawing.Size(100, 25)
        Me.ud_scale_x.TabIndex = 668
        '
        'edt_format_s
        '
        Me.edt_format_s._controltag = ""
        Me.edt_format_s._sprachtag = "lbl_format"
        Me.edt_format_s.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_format_s.Location = New System.Drawing.Point(740, 55)
        Me.edt_format_s.Name = "edt_format_s"
        Me.edt_format_s.Size = New System.Drawing.Size(100, 21)
        Me.edt_format_s.TabIndex = 667
        '
        'edt_format_f
        '
        Me.edt_format_f._controltag = ""
        Me.edt_format_f._sprachtag = "lbl_format"
        Me.edt_format_f.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_format_f.Location = New System.Drawing.Point(635, 55)
        Me.edt_format_f.Name = "edt_format_f"
        Me.edt_format_f.Size = New System.Drawing.Size(100, 21)
        Me.edt_format_f.TabIndex = 666
        '
        'edt_format_j
        '
        Me.edt_format_j._controltag = ""
        Me.edt_format_j._sprachtag = "lbl_format"
        Me.edt_format_j.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_format_j.Location = New System.Drawing.Point(530, 55)
        Me.edt_format_j.Name = "edt_format_j"
        Me.edt_format_j.Size = New System.Drawing.Size(100, 21)
        Me.edt_format_j.TabIndex = 665
        '
        'edt_format_i
        '
        Me.edt_format_i._controltag = ""
        Me.edt_format_i._sprachtag = "lbl_format"
        Me.edt_format_i.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_format_i.Location = New System.Drawing.Point(425, 55)
        Me.edt_format_i.Name = "edt_format_i"
        Me.edt_format_i.Size = New System.Drawing.Size(100, 21)
        Me.edt_format_i.TabIndex = 664
        '
        'edt_format_z
        '
        Me.edt_format_z._controltag = ""
        Me.edt_format_z._sprachtag = "lbl_format"
        Me.edt_format_z.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_format_z.Location = New System.Drawing.Point(320, 55)
        Me.edt_format_z.Name = "edt_format_z"
        Me.edt_format_z.Size = New System.Drawing.Size(100, 21)
        Me.edt_format_z.TabIndex = 663
        '
        'edt_format_y
        '
        Me.edt_format_y._controltag = ""
        Me.edt_format_y._sprachtag = "lbl_format"
        Me.edt_format_y.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_format_y.Location = New System.Drawing.Point(215, 55)
        Me.edt_format_y.Name = "edt_format_y"
        Me.edt_format_y.Size = New System.Drawing.Size(100, 21)
        Me.edt_format_y.TabIndex = 662
        '
        'edt_format_x
        '
        Me.edt_format_x._controltag = ""
        Me.edt_format_x._sprachtag = "lbl_format"
        Me.edt_format_x.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_format_x.Location = New System.Drawing.Point(110, 55)
        Me.edt_format_x.Name = "edt_format_x"
        Me.edt_format_x.Size = New System.Drawing.Size(100, 21)
        Me.edt_format_x.TabIndex = 661
        '
        'ud_order_s
        '
        Me.ud_order_s._automatik = False
        Me.ud_order_s._controltag = ""
        Me.ud_order_s._increase = -1.0R
        Me.ud_order_s._max = 10.0R
        Me.ud_order_s._min = 1.0R
        Me.ud_order_s._reihenfolgefeld = False
        Me.ud_order_s._sprachtag = "lbl_order"
        Me.ud_order_s._standard = 8.0R
        Me.ud_order_s._textboxgröße = 80
        Me.ud_order_s._unit = Calleza.units.einheit.int
        Me.ud_order_s._use_steps = False
        Me.ud_order_s.BackColor = System.Drawing.Color.White
        Me.ud_order_s.Location = New System.Drawing.Point(740, 80)
        Me.ud_order_s.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_order_s.Name = "ud_order_s"
        Me.ud_order_s.Size = New System.Drawing.Size(100, 25)
        Me.ud_order_s.TabIndex = 660
        '
        'ud_order_f
        '
        Me.ud_order_f._automatik = False
        Me.ud_order_f._controltag = ""
        Me.ud_order_f._increase = -1.0R
        Me.ud_order_f._max = 10.0R
        Me.ud_order_f._min = 1.0R
        Me.ud_order_f._reihenfolgefeld = False
        Me.ud_order_f._sprachtag = "lbl_order"
        Me.ud_order_f._standard = 7.0R
        Me.ud_order_f._textboxgröße = 80
        Me.ud_order_f._unit = Calleza.units.einheit.int
        Me.ud_order_f._use_steps = False
        Me.ud_order_f.BackColor = System.Drawing.Color.White
        Me.ud_order_f.Location = New System.Drawing.Point(635, 80)
        Me.ud_order_f.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_order_f.Name = "ud_order_f"
        Me.ud_order_f.Size = New System.Drawing.Size(100, 25)
        Me.ud_order_f.TabIndex = 659
        '
        'ud_order_j
        '
        Me.ud_order_j._automatik = False
        Me.ud_order_j._controltag = ""
        Me.ud_order_j._increase = -1.0R
        Me.ud_order_j._max = 10.0R
        Me.ud_order_j._min = 1.0R
        Me.ud_order_j._reihenfolgefeld = False
        Me.ud_order_j._sprachtag = "lbl_order"
        Me.ud_order_j._standard = 6.0R
        Me.ud_order_j._textboxgröße = 80
        Me.ud_order_j._unit = Calleza.units.einheit.int
        Me.ud_order_j._use_steps = False
        Me.ud_order_j.BackColor = System.Drawing.Color.White
        Me.ud_order_j.Location = New System.Drawing.Point(530, 80)
        Me.ud_order_j.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_order_j.Name = "ud_order_j"
        Me.ud_order_j.Size = New System.Drawing.Size(100, 25)
        Me.ud_order_j.TabIndex = 658
        '
        'ud_order_i
        '
        Me.ud_order_i._automatik = False
        Me.ud_order_i._controltag = ""
        Me.ud_order_i._increase = -1.0R
        Me.ud_order_i._max = 10.0R
        Me.ud_order_i._min = 1.0R
        Me.ud_order_i._reihenfolgefeld = False
        Me.ud_order_i._sprachtag = "lbl_order"
        Me.ud_order_i._standard = 5.0R
        Me.ud_order_i._textboxgröße = 80
        Me.ud_order_i._unit = Calleza.units.einheit.int
        Me.ud_order_i._use_steps = False
        Me.ud_order_i.BackColor = System.Drawing.Color.White
        Me.ud_order_i.Location = New System.Drawing.Point(425, 80)
        Me.ud_order_i.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_order_i.Name = "ud_order_i"
        Me.ud_order_i.Size = New System.Drawing.Size(100, 25)
        Me.ud_order_i.TabIndex = 657
        '
        'ud_order_z
        '
        Me.ud_order_z._automatik = False
        Me.ud_order_z._controltag = ""
        Me.ud_order_z._increase = -1.0R
        Me.ud_order_z._max = 10.0R
        Me.ud_order_z._min = 1.0R
        Me.ud_order_z._reihenfolgefeld = False
        Me.ud_order_z._sprachtag = "lbl_order"
        Me.ud_order_z._standard = 4.0R
        Me.ud_order_z._textboxgröße = 80
        Me.ud_order_z._unit = Calleza.units.einheit.int
        Me.ud_order_z._use_steps = False
        Me.ud_order_z.BackColor = System.Drawing.Color.White
        Me.ud_order_z.Location = New System.Drawing.Point(320, 80)
        Me.ud_order_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_order_z.Name = "ud_order_z"
        Me.ud_order_z.Size = New System.Drawing.Size(100, 25)
        Me.ud_order_z.TabIndex = 656
        '
        'ud_order_y
        '
        Me.ud_order_y._automatik = False
        Me.ud_order_y._controltag = ""
        Me.ud_order_y._increase = -1.0R
        Me.ud_order_y._max = 10.0R
        Me.ud_order_y._min = 1.0R
        Me.ud_order_y._reihenfolgefeld = False
        Me.ud_order_y._sprachtag = "lbl_order"
        Me.ud_order_y._standard = 3.0R
        Me.ud_order_y._textboxgröße = 80
        Me.ud_order_y._unit = Calleza.units.einheit.int
        Me.ud_order_y._use_steps = False
        Me.ud_order_y.BackColor = System.Drawing.Color.White
        Me.ud_order_y.Location = New System.Drawing.Point(215, 80)
        Me.ud_order_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_order_y.Name = "ud_order_y"
        Me.ud_order_y.Size = New System.Drawing.Size(100, 25)
        Me.ud_order_y.TabIndex = 655
        '
        'ud_order_x
        '
        Me.ud_order_x._automatik = False
        Me.ud_order_x._controltag = ""
        Me.ud_order_x._increase = -1.0R
        Me.ud_order_x._max = 10.0R
        Me.ud_order_x._min = 1.0R
        Me.ud_order_x._reihenfolgefeld = False
        Me.ud_order_x._sprachtag = "lbl_order"
        Me.ud_order_x._standard = 2.0R
        Me.ud_order_x._textboxgröße = 80
        Me.ud_order_x._unit = Calleza.units.einheit.int
        Me.ud_order_x._use_steps = False
        Me.ud_order_x.BackColor = System.Drawing.Color.White
        Me.ud_order_x.Location = New System.Drawing.Point(110, 80)
        Me.ud_order_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_order_x.Name = "ud_order_x"
        Me.ud_order_x.Size = New System.Drawing.Size(100, 25)
        Me.ud_order_x.TabIndex = 654
        '
        'chk_enable_s
        '
        Me.chk_enable_s._alignment = Calleza.e_checkboxalign.center
        Me.chk_enable_s._alternativtext = ""
        Me.chk_enable_s._controltag = ""
        Me.chk_enable_s._sprachtag = "lbl_enable"
        Me.chk_enable_s._standard = True
        Me.chk_enable_s.BackColor = System.Drawing.Color.White
        Me.chk_enable_s.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_enable_s.Location = New System.Drawing.Point(740, 130)
        Me.chk_enable_s.Name = "chk_enable_s"
        Me.chk_enable_s.Size = New System.Drawing.Size(100, 25)
        Me.chk_enable_s.TabIndex = 653
        '
        'chk_enable_f
        '
        Me.chk_enable_f._alignment = Calleza.e_checkboxalign.center
        Me.chk_enable_f._alternativtext = ""
        Me.chk_enable_f._controltag = ""
        Me.chk_enable_f._sprachtag = "lbl_enable"
        Me.chk_enable_f._standard = True
        Me.chk_enable_f.BackColor = System.Drawing.Color.White
        Me.chk_enable_f.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_enable_f.Location = New System.Drawing.Point(635, 130)
        Me.chk_enable_f.Name = "chk_enable_f"
        Me.chk_enable_f.Size = New System.Drawing.Size(100, 25)
        Me.chk_enable_f.TabIndex = 652
        '
        'chk_enable_j
        '
        Me.chk_enable_j._alignment = Calleza.e_checkboxalign.center
        Me.chk_enable_j._alternativtext = ""
        Me.chk_enable_j._controltag = ""
        Me.chk_enable_j._sprachtag = "lbl_enable"
        Me.chk_enable_j._standard = True
        Me.chk_enable_j.BackColor = System.Drawing.Color.White
        Me.chk_enable_j.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_enable_j.Location = New System.Drawing.Point(530, 130)
        Me.chk_enable_j.Name = "chk_enable_j"
        Me.chk_enable_j.Size = New System.Drawing.Size(100, 25)
        Me.chk_enable_j.TabIndex = 651
        '
        'chk_enable_i
        '
        Me.chk_enable_i._alignment = Calleza.e_checkboxalign.center
        Me.chk_enable_i._alternativtext = ""
        Me.chk_enable_i._controltag = ""
        Me.chk_enable_i._sprachtag = "lbl_enable"
        Me.chk_enable_i._standard = True
        Me.chk_enable_i.BackColor = System.Drawing.Color.White
        Me.chk_enable_i.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_enable_i.Location = New System.Drawing.Point(425, 130)
        Me.chk_enable_i.Name = "chk_enable_i"
        Me.chk_enable_i.Size = New System.Drawing.Size(100, 25)
        Me.chk_enable_i.TabIndex = 650
        '
        'chk_enable_z
        '
        Me.chk_enable_z._alignment = Calleza.e_checkboxalign.center
        Me.chk_enable_z._alternativtext = ""
        Me.chk_enable_z._controltag = ""
        Me.chk_enable_z._sprachtag = "lbl_enable"
        Me.chk_enable_z._standard = True
        Me.chk_enable_z.BackColor = System.Drawing.Color.White
        Me.chk_enable_z.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_enable_z.Location = New System.Drawing.Point(320, 130)
        Me.chk_enable_z.Name = "chk_enable_z"
        Me.chk_enable_z.Size = New System.Drawing.Size(100, 25)
        Me.chk_enable_z.TabIndex = 649
        '
        'chk_enable_y
        '
        Me.chk_enable_y._alignment = Calleza.e_checkboxalign.center
        Me.chk_enable_y._alternativtext = ""
        Me.chk_enable_y._controltag = ""
        Me.chk_enable_y._sprachtag = "lbl_enable"
        Me.chk_enable_y._standard = True
        Me.chk_enable_y.BackColor = System.Drawing.Color.White
        Me.chk_enable_y.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_enable_y.Location = New System.Drawing.Point(215, 130)
        Me.chk_enable_y.Name = "chk_enable_y"
        Me.chk_enable_y.Size = New System.Drawing.Size(100, 25)
        Me.chk_enable_y.TabIndex = 648
        '
        'chk_enable_x
        '
        Me.chk_enable_x._alignment = Calleza.e_checkboxalign.center
        Me.chk_enable_x._alternativtext = ""
        Me.chk_enable_x._controltag = ""
        Me.chk_enable_x._sprachtag = "lbl_enable"
        Me.chk_enable_x._standard = True
        Me.chk_enable_x.BackColor = System.Drawing.Color.White
        Me.chk_enable_x.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_enable_x.Location = New System.Drawing.Point(110, 130)
        Me.chk_enable_x.Name = "chk_enable_x"
        Me.chk_enable_x.Size = New System.Drawing.Size(100, 25)
        Me.chk_enable_x.TabIndex = 647
        '
        'edt_name_s
        '
        Me.edt_name_s._controltag = ""
        Me.edt_name_s._sprachtag = "lbl_name"
        Me.edt_name_s.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name_s.Location = New System.Drawing.Point(740, 30)
        Me.edt_name_s.Name = "edt_name_s"
        Me.edt_name_s.Size = New System.Drawing.Size(100, 21)
        Me.edt_name_s.TabIndex = 21
        '
        'edt_name_f
        '
        Me.edt_name_f._controltag = ""
        Me.edt_name_f._sprachtag = "lbl_name"
        Me.edt_name_f.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name_f.Location = New System.Drawing.Point(635, 30)
        Me.edt_name_f.Name = "edt_name_f"
        Me.edt_name_f.Size = New System.Drawing.Size(100, 21)
        Me.edt_name_f.TabIndex = 20
        '
        'edt_name_j
        '
        Me.edt_name_j._controltag = ""
        Me.edt_name_j._sprachtag = "lbl_name"
        Me.edt_name_j.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name_j.Location = New System.Drawing.Point(530, 30)
        Me.edt_name_j.Name = "edt_name_j"
        Me.edt_name_j.Size = New System.Drawing.Size(100, 21)
        Me.edt_name_j.TabIndex = 19
        '
        'edt_name_i
        '
        Me.edt_name_i._controltag = ""
        Me.edt_name_i._sprachtag = "lbl_name"
        Me.edt_name_i.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name_i.Location = New System.Drawing.Point(425, 30)
        Me.edt_name_i.Name = "edt_name_i"
        Me.edt_name_i.Size = New System.Drawing.Size(100, 21)
        Me.edt_name_i.TabIndex = 18
        '
        'edt_name_z
        '
        Me.edt_name_z._controltag = ""
        Me.edt_name_z._sprachtag = "lbl_name"
        Me.edt_name_z.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name_z.Location = New System.Drawing.Point(320, 30)
        Me.edt_name_z.Name = "edt_name_z"
        Me.edt_name_z.Size = New System.Drawing.Size(100, 21)
        Me.edt_name_z.TabIndex = 17
        '
        'edt_name_y
        '
        Me.edt_name_y._controltag = ""
        Me.edt_name_y._sprachtag = "lbl_name"
        Me.edt_name_y.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name_y.Location = New System.Drawing.Point(215, 30)
        Me.edt_name_y.Name = "edt_name_y"
        Me.edt_name_y.Size = New System.Drawing.Size(100, 21)
        Me.edt_name_y.TabIndex = 16
        '
        'edt_name_x
        '
        Me.edt_name_x._controltag = ""
        Me.edt_name_x._sprachtag = "lbl_name"
        Me.edt_name_x.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name_x.Location = New System.Drawing.Point(110, 30)
        Me.edt_name_x.Name = "edt_name_x"
        Me.edt_name_x.Size = New System.Drawing.Size(100, 21)
        Me.edt_name_x.TabIndex = 15
        '
        'lbl_order
        '
        Me.lbl_order._sprachtag = "lbl_order"
        Me.lbl_order.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_order.Location = New System.Drawing.Point(5, 80)
        Me.lbl_order.Name = "lbl_order"
        Me.lbl_order.Size = New System.Drawing.Size(100, 25)
        Me.lbl_order.TabIndex = 14
        Me.lbl_order.Text = "Reihenfolge:"
        Me.lbl_order.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_enable
        '
        Me.lbl_enable._sprachtag = "lbl_enable"
        Me.lbl_enable.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_enable.Location = New System.Drawing.Point(5, 130)
        Me.lbl_enable.Name = "lbl_enable"
        Me.lbl_enable.Size = New System.Drawing.Size(100, 25)
        Me.lbl_enable.TabIndex = 13
        Me.lbl_enable.Text = "Ausgeben:"
        Me.lbl_enable.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_repeat
        '
        Me.lbl_repeat._sprachtag = "lbl_repeat"
        Me.lbl_repeat.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_repeat.Location = New System.Drawing.Point(5, 155)
        Me.lbl_repeat.Name = "lbl_repeat"
        Me.lbl_repeat.Size = New System.Drawing.Size(100, 25)
        Me.lbl_repeat.TabIndex = 12
        Me.lbl_repeat.Text = "Wiederholen:"
        Me.lbl_repeat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_start_value_n
        '
        Me.lbl_start_value_n._sprachtag = "lbl_start_value_n"
        Me.lbl_start_value_n.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_start_value_n.Location = New System.Drawing.Point(740, 180)
        Me.lbl_start_value_n.Name = "lbl_start_value_n"
        Me.lbl_start_value_n.Size = New System.Drawing.Size(100, 25)
        Me.lbl_start_value_n.TabIndex = 10
        Me.lbl_start_value_n.Text = "Startwert:"
        Me.lbl_start_value_n.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_scale
        '
        Me.lbl_scale._sprachtag = "lbl_scale"
        Me.lbl_scale.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_scale.Location = New System.Drawing.Point(5, 105)
        Me.lbl_scale.Name = "lbl_scale"
        Me.lbl_scale.Size = New System.Drawing.Size(100, 25)
        Me.lbl_scale.TabIndex = 9
        Me.lbl_scale.Text = "Skalierung:"
        Me.lbl_scale.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_format
        '
        Me.lbl_format._sprachtag = "lbl_format"
        Me.lbl_format.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_format.Location = New System.Drawing.Point(5, 55)
        Me.lbl_format.Name = "lbl_format"
        Me.lbl_format.Size = New System.Drawing.Size(100, 25)
        Me.lbl_format.TabIndex = 8
        Me.lbl_format.Text = "Formatierung:"
        Me.lbl_format.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_name
        '
        Me.lbl_name._sprachtag = "lbl_name"
        Me.lbl_name.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_name.Location = New System.Drawing.Point(5, 30)
        Me.lbl_name.Name = "lbl_name"
        Me.lbl_name.Size = New System.Drawing.Size(100, 25)
        Me.lbl_name.TabIndex = 7
        Me.lbl_name.Text = "Name:"
        Me.lbl_name.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_s
        '
        Me.lbl_s._sprachtag = "lbl_s"
        Me.lbl_s.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_s.Location = New System.Drawing.Point(740, 5)
        Me.lbl_s.Name = "lbl_s"
        Me.lbl_s.Size = New System.Drawing.Size(100, 25)
        Me.lbl_s.TabIndex = 6
        Me.lbl_s.Text = "S:"
        Me.lbl_s.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_f
        '
        Me.lbl_f._sprachtag = "lbl_f"
        Me.lbl_f.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_f.Location = New System.Drawing.Point(635, 5)
        Me.lbl_f.Name = "lbl_f"
        Me.lbl_f.Size = New System.Drawing.Size(100, 25)
        Me.lbl_f.TabIndex = 5
        Me.lbl_f.Text = "F:"
        Me.lbl_f.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_j
        '
        Me.lbl_j._sprachtag = "lbl_j"
        Me.lbl_j.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_j.Location = New System.Drawing.Point(530, 5)
        Me.lbl_j.Name = "lbl_j"
        Me.lbl_j.Size = New System.Drawing.Size(100, 25)
        Me.lbl_j.TabIndex = 4
        Me.lbl_j.Text = "J:"
        Me.lbl_j.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_i
        '
        Me.lbl_i._sprachtag = "lbl_i"
        Me.lbl_i.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_i.Location = New System.Drawing.Point(425, 5)
        Me.lbl_i.Name = "lbl_i"
        Me.lbl_i.Size = New System.Drawing.Size(100, 25)
        Me.lbl_i.TabIndex = 3
        Me.lbl_i.Text = "I:"
        Me.lbl_i.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_z
        '
        Me.lbl_z._sprachtag = "lbl_z"
        Me.lbl_z.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_z.Location = New System.Drawing.Point(320, 5)
        Me.lbl_z.Name = "lbl_z"
        Me.lbl_z.Size = New System.Drawing.Size(100, 25)
        Me.lbl_z.TabIndex = 2
        Me.lbl_z.Text = "Z:"
        Me.lbl_z.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_y
        '
        Me.lbl_y._sprachtag = "lbl_y"
        Me.lbl_y.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_y.Location = New System.Drawing.Point(215, 5)
        Me.lbl_y.Name = "lbl_y"
        Me.lbl_y.Size = New System.Drawing.Size(100, 25)
        Me.lbl_y.TabIndex = 1
        Me.lbl_y.Text = "Y:"
        Me.lbl_y.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_x
        '
        Me.lbl_x._sprachtag = "lbl_x"
        Me.lbl_x.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_x.Location = New System.Drawing.Point(110, 5)
        Me.lbl_x.Name = "lbl_x"
        Me.lbl_x.Size = New System.Drawing.Size(100, 25)
        Me.lbl_x.TabIndex = 0
        Me.lbl_x.Text = "X:"
        Me.lbl_x.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tab_commands
        '
        Me.tab_commands._controltag = ""
        Me.tab_commands._sprachtag = ""
        Me.tab_commands.Controls.Add(Me.edt_cmd_g03)
        Me.tab_commands.Controls.Add(Me.chk_cmd_repeat)
        Me.tab_commands.Controls.Add(Me.ud_cmd_order)
        Me.tab_commands.Controls.Add(Me.edt_cmd_g02)
        Me.tab_commands.Controls.Add(Me.edt_cmd_g01)
        Me.tab_commands.Controls.Add(Me.edt_cmd_g00)
        Me.tab_commands.Location = New System.Drawing.Point(4, 22)
        Me.tab_commands.Name = "tab_commands"
        Me.tab_commands.Size = New System.Drawing.Size(1223, 566)
        Me.tab_commands.TabIndex = 3
        Me.tab_commands.Text = "Befehle"
        Me.tab_commands.UseVisualStyleBackColor = True
        '
        'edt_cmd_g03
        '
        Me.edt_cmd_g03._controltag = ""
        Me.edt_cmd_g03._sprachtag = "edt_cmd_g03"
        Me.edt_cmd_g03._textboxgröße = 100
        Me.edt_cmd_g03.BackColor = System.Drawing.Color.White
        Me.edt_cmd_g03.Location = New System.Drawing.Point(10, 80)
        Me.edt_cmd_g03.Name = "edt_cmd_g03"
        Me.edt_cmd_g03.Size = New System.Drawing.Size(280, 25)
        Me.edt_cmd_g03.TabIndex = 1054
        '
        'chk_cmd_repeat
        '
        Me.chk_cmd_repeat._alignment = Calleza.e_checkboxalign.right
        Me.chk_cmd_repeat._alternativtext = ""
        Me.chk_cmd_repeat._controltag = ""
        Me.chk_cmd_repeat._sprachtag = "lbl_repeat"
        Me.chk_cmd_repeat._standard = False
        Me.chk_cmd_repeat.BackColor = System.Drawing.Color.White
        Me.chk_cmd_repeat.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_cmd_repeat.Location = New System.Drawing.Point(10, 130)
        Me.chk_cmd_repeat.Name = "chk_cmd_repeat"
        Me.chk_cmd_repeat.Size = New System.Drawing.Size(280, 25)
        Me.chk_cmd_repeat.TabIndex = 1053
        '
        'ud_cmd_order
        '
        Me.ud_cmd_order._automatik = False
        Me.ud_cmd_order._controltag = ""
        Me.ud_cmd_order._increase = -1.0R
        Me.ud_cmd_order._max = 10.0R
        Me.ud_cmd_order._min = 1.0R
        Me.ud_cmd_order._reihenfolgefeld = False
        Me.ud_cmd_order._sprachtag = "lbl_order"
        Me.ud_cmd_order._standard = 2.0R
        Me.ud_cmd_order._textboxgröße = 80
        Me.ud_cmd_order._unit = Calleza.units.einheit.int
        Me.ud_cmd_order._use_steps = False
        Me.ud_cmd_order.BackColor = System.Drawing.Color.White
        Me.ud_cmd_order.Location = New System.Drawing.Point(5, 105)
        Me.ud_cmd_order.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_cmd_order.Name = "ud_cmd_order"
        Me.ud_cmd_order.Size = New System.Drawing.Size(285, 25)
        Me.ud_cmd_order.TabIndex = 1051
        '
        'edt_cmd_g02
        '
        Me.edt_cmd_g02._controltag = ""
        Me.edt_cmd_g02._sprachtag = "edt_cmd_g02"
        Me.edt_cmd_g02._textboxgröße = 100
        Me.edt_cmd_g02.BackColor = System.Drawing.Color.White
        Me.edt_cmd_g02.Location = New System.Drawing.Point(10, 55)
        Me.edt_cmd_g02.Name = "edt_cmd_g02"
        Me.edt_cmd_g02.Size = New System.Drawing.Size(280, 25)
        Me.edt_cmd_g02.TabIndex = 1049
        '
        'edt_cmd_g01
        '
        Me.edt_cmd_g01._controltag = ""
        Me.edt_cmd_g01._sprachtag = "edt_cmd_g01"
        Me.edt_cmd_g01._textboxgröße = 100
        Me.edt_cmd_g01.BackColor = System.Drawing.Color.White
        Me.edt_cmd_g01.Location = New System.Drawing.Point(10, 30)
        Me.edt_cmd_g01.Name = "edt_cmd_g01"
        Me.edt_cmd_g01.Size = New System.Drawing.Size(280, 25)
        Me.edt_cmd_g01.TabIndex = 1048
        '
        'edt_cmd_g00
        '
        Me.edt_cmd_g00._controltag = ""
        Me.edt_cmd_g00._sprachtag = "edt_cmd_g00"
        Me.edt_cmd_g00._textboxgröße = 100
        Me.edt_cmd_g00.BackColor = System.Drawing.Color.White
        Me.edt_cmd_g00.Location = New System.Drawing.Point(10, 5)
        Me.edt_cmd_g00.Name = "edt_cmd_g00"
        Me.edt_cmd_g00.Size = New System.Drawing.Size(280, 25)
        Me.edt_cmd_g00.TabIndex = 1047
        '
        'tab_formatting
        '
        Me.tab_formatting._controltag = ""
        Me.tab_formatting._sprachtag = ""
        Me.tab_formatting.Controls.Add(Me.lst_file_encoding)
        Me.tab_formatting.Controls.Add(Me.edt_char_replace)
        Me.tab_formatting.Controls.Add(Me.lbl_char_replace)
        Me.tab_formatting.Controls.Add(Me.edt_line_end)
        Me.tab_formatting.Controls.Add(Me.edt_decimal_point)
        Me.tab_formatting.Controls.Add(Me.edt_delimiter)
        Me.tab_formatting.Controls.Add(Me.lbl_delimiter)
        Me.tab_formatting.Location = New System.Drawing.Point(4, 22)
        Me.tab_formatting.Name = "tab_formatting"
        Me.tab_formatting.Size = New System.Drawing.Size(1223, 566)
        Me.tab_formatting.TabIndex = 2
        Me.tab_formatting.Text = "Formatierung"
        Me.tab_formatting.UseVisualStyleBackColor = True
        '
        'lst_file_encoding
        '
        Me.lst_file_encoding._controltag = "encoder"
        Me.lst_file_encoding._sprachtag = "lst_file_encoding"
        Me.lst_file_encoding._textboxsize = 80
        Me.lst_file_encoding._typ = Calleza.my_dropdown.e_dropdown.regular
        Me.lst_file_encoding.BackColor = System.Drawing.Color.White
        Me.lst_file_encoding.Location = New System.Drawing.Point(5, 5)
        Me.lst_file_encoding.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_file_encoding.Name = "lst_file_encoding"
        Me.lst_file_encoding.Size = New System.Drawing.Size(200, 21)
        Me.lst_file_encoding.TabIndex = 1041
        '
        'edt_char_replace
        '
        Me.edt_char_replace._controltag = ""
        Me.edt_char_replace._sprachtag = "lbl_char_replace"
        Me.edt_char_replace.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edt_char_replace.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_char_replace.Location = New System.Drawing.Point(2, 130)
        Me.edt_char_replace.Multiline = True
        Me.edt_char_replace.Name = "edt_char_replace"
        Me.edt_char_replace.Size = New System.Drawing.Size(518, 236)
        Me.edt_char_replace.TabIndex = 1048
        Me.edt_char_replace.WordWrap = False
        '
        'lbl_char_replace
        '
        Me.lbl_char_replace._sprachtag = "lbl_char_replace"
        Me.lbl_char_replace.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_char_replace.Location = New System.Drawing.Point(5, 105)
        Me.lbl_char_replace.Name = "lbl_char_replace"
        Me.lbl_char_replace.Size = New System.Drawing.Size(300, 25)
        Me.lbl_char_replace.TabIndex = 1047
        Me.lbl_char_replace.Text = "Zeichenersetzungstabelle:"
        Me.lbl_char_replace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edt_line_end
        '
        Me.edt_line_end._controltag = ""
        Me.edt_line_end._sprachtag = "edt_line_end"
        Me.edt_line_end._textboxgröße = 100
        Me.edt_line_end.BackColor = System.Drawing.Color.White
        Me.edt_line_end.Location = New System.Drawing.Point(5, 80)
        Me.edt_line_end.Name = "edt_line_end"
        Me.edt_line_end.Size = New System.Drawing.Size(200, 25)
        Me.edt_line_end.TabIndex = 1046
        '
        'edt_decimal_point
        '
        Me.edt_decimal_point._controltag = ""
        Me.edt_decimal_point._sprachtag = "edt_decimal_point"
        Me.edt_decimal_point._textboxgröße = 100
        Me.edt_decimal_point.BackColor = System.Drawing.Color.White
        Me.edt_decimal_point.Location = New System.Drawing.Point(5, 55)
        Me.edt_decimal_point.Name = "edt_decimal_point"
        Me.edt_decimal_point.Size = New System.Drawing.Size(200, 25)
        Me.edt_decimal_point.TabIndex = 1045
        '
        'edt_delimiter
        '
        Me.edt_delimiter._controltag = ""
        Me.edt_delimiter._sprachtag = "edt_delimiter"
        Me.edt_delimiter._textboxgröße = 100
        Me.edt_delimiter.BackColor = System.Drawing.Color.White
        Me.edt_delimiter.Location = New System.Drawing.Point(5, 30)
        Me.edt_delimiter.Name = "edt_delimiter"
        Me.edt_delimiter.Size = New System.Drawing.Size(200, 25)
        Me.edt_delimiter.TabIndex = 1044
        '
        'lbl_delimiter
        '
        Me.lbl_delimiter._sprachtag = "lbl_delimiter"
        Me.lbl_delimiter.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_delimiter.Location = New System.Drawing.Point(5, 30)
        Me.lbl_delimiter.Name = "lbl_delimiter"
        Me.lbl_delimiter.Size = New System.Drawing.Size(130, 22)
        Me.lbl_delimiter.TabIndex = 1043
        Me.lbl_delimiter.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tab_controller
        '
        Me.tab_controller._controltag = ""
        Me.tab_controller._sprachtag = ""
        Me.tab_controller.BackColor = System.Drawing.Color.White
        Me.tab_controller.Controls.Add(Me.TabControl2)
        Me.tab_controller.Location = New System.Drawing.Point(4, 24)
        Me.tab_controller.Name = "tab_controller"
        Me.tab_controller.Size = New System.Drawing.Size(1242, 595)
        Me.tab_controller.TabIndex = 5
        Me.tab_controller.Text = "USB CNC Steuerung"
        '
        'TabControl2
        '
        Me.TabControl2._controltag = ""
        Me.TabControl2._sprachtag = ""
        Me.TabControl2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl2.Controls.Add(Me.tab_controller_basics)
        Me.TabControl2.Controls.Add(Me.tab_controller_spindle)
        Me.TabControl2.Controls.Add(Me.tab_controller_inputs)
        Me.TabControl2.Controls.Add(Me.tab_controller_softlimits)
        Me.TabControl2.Controls.Add(Me.tab_controller_tool_probe)
        Me.TabControl2.Controls.Add(Me.tab_controller_tastblock)
        Me.TabControl2.Controls.Add(Me.tab_controller_keyboard)
        Me.TabControl2.Controls.Add(Me.tab_controller_gamepad)
        Me.TabControl2.Controls.Add(Me.tab_controller_webcam)
        Me.TabControl2.Location = New System.Drawing.Point(5, 5)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(1234, 593)
        Me.TabControl2.TabIndex = 500
        Me.TabControl2.TabStop = False
        '
        'tab_controller_basics
        '
        Me.tab_controller_basics._controltag = ""
        Me.tab_controller_basics._sprachtag = ""
        Me.tab_controller_basics.BackColor = System.Drawing.Color.White
        Me.tab_controller_basics.Controls.Add(Me.btn_controller_restore)
        Me.tab_controller_basics.Controls.Add(Me.lst_pin_layout)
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
        Me.tab_controller_basics.Controls.Add(Me.lst_controller_preset)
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
        Me.tab_controller_basics.Location = New System.Drawing.Point(4, 24)
        Me.tab_controller_basics.Name = "tab_controller_basics"
        Me.tab_controller_basics.Padding = New System.Windows.Forms.Padding(3)
        Me.tab_controller_basics.Size = New System.Drawing.Size(1226, 565)
        Me.tab_controller_basics.TabIndex = 0
        Me.tab_controller_basics.Text = "Grundeinstellungen"
        '
        'btn_controller_restore
        '
        Me.btn_controller_restore._alternativtext = ""
        Me.btn_controller_restore._controltag = "restore"
        Me.btn_controller_restore._resourcefile = ""
        Me.btn_controller_restore._rotation = 0.0R
        Me.btn_controller_restore._sprachtag = "btn_controller_restore"
        Me.btn_controller_restore._tag2 = ""
        Me.btn_controller_restore.aktiv = False
        Me.btn_controller_restore.BackgroundImage = CType(resources.GetObject("btn_controller_restore.BackgroundImage"), System.Drawing.Image)
        Me.btn_controller_restore.Location = New System.Drawing.Point(360, 240)
        Me.btn_controller_restore.Name = "btn_controller_restore"
        Me.btn_controller_restore.Size = New System.Drawing.Size(185, 30)
        Me.btn_controller_restore.TabIndex = 1097
        Me.btn_controller_restore.TabStop = False
        '
        'lst_pin_layout
        '
        Me.lst_pin_layout._controltag = "pinlayout"
        Me.lst_pin_layout._sprachtag = "lst_pinlayout"
        Me.lst_pin_layout._textboxsize = 355
        Me.lst_pin_layout._typ = Calleza.my_dropdown.e_dropdown.regular
        Me.lst_pin_layout.BackColor = System.Drawing.Color.White
        Me.lst_pin_layout.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.lst_pin_layout.Location = New System.Drawing.Point(5, 55)
        Me.lst_pin_layout.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_pin_layout.Name = "lst_pin_layout"
        Me.lst_pin_layout.Size = New System.Drawing.Size(545, 21)
        Me.lst_pin_layout.TabIndex = 3020
        Me.lst_pin_layout.TabStop = False
        '
        'My_Label8
        '
        Me.My_Label8._sprachtag = "chk_invert"
        Me.My_Label8.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.My_Label8.Location = New System.Drawing.Point(5, 210)
        Me.My_Label8.Name = "My_Label8"
        Me.My_Label8.Size = New System.Drawing.Size(170, 25)
        Me.My_Label8.TabIndex = 1094
        Me.My_Label8.Text = "Richtung umkehren:"
        Me.My_Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label7
        '
        Me.My_Label7._sprachtag = "ud_inertia"
        Me.My_Label7.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.My_Label7.Location = New System.Drawing.Point(5, 185)
        Me.My_Label7.Name = "My_Label7"
        Me.My_Label7.Size = New System.Drawing.Size(170, 25)
        Me.My_Label7.TabIndex = 1093
        Me.My_Label7.Text = "Trägheit:"
        Me.My_Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label6
        '
        Me.My_Label6._sprachtag = "ud_max_feed"
        Me.My_Label6.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.My_Label6.Location = New System.Drawing.Point(5, 160)
        Me.My_Label6.Name = "My_Label6"
        Me.My_Label6.Size = New System.Drawing.Size(170, 25)
        Me.My_Label6.TabIndex = 1092
        Me.My_Label6.Text = "Maximalvorschub:"
        Me.My_Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label5
        '
        Me.My_Label5._sprachtag = "ud_distance_rev"
        Me.My_Label5.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.My_Label5.Location = New System.Drawing.Point(5, 135)
        Me.My_Label5.Name = "My_Label5"
        Me.My_Label5.Size = New System.Drawing.Size(170, 25)
        Me.My_Label5.TabIndex = 1091
        Me.My_Label5.Text = "Weg je Umdrehung:"
        Me.My_Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label4
        '
        Me.My_Label4._sprachtag = "ud_steps_rev"
        Me.My_Label4.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.My_Label4.Location = New System.Drawing.Point(5, 110)
        Me.My_Label4.Name = "My_Label4"
        Me.My_Label4.Size = New System.Drawing.Size(170, 25)
        Me.My_Label4.TabIndex = 1090
        Me.My_Label4.Text = "Schritte je Umdrehung:"
        Me.My_Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'My_Label1
        '
        Me.My_Label1._sprachtag = "lbl_z"
        Me.My_Label1.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.My_Label1.Location = New System.Drawing.Point(430, 85)
        Me.My_Label1.Name = "My_Label1"
        Me.My_Label1.Size = New System.Drawing.Size(120, 25)
        Me.My_Label1.TabIndex = 1073
        Me.My_Label1.Text = "Z:"
        Me.My_Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'chk_invert_z
        '
        Me.chk_invert_z._alignment = Calleza.e_checkboxalign.center
        Me.chk_invert_z._alternativtext = ""
        Me.chk_invert_z._controltag = "axis invert"
        Me.chk_invert_z._sprachtag = ""
        Me.chk_invert_z._standard = False
        Me.chk_invert_z.BackColor = System.Drawing.Color.White
        Me.chk_invert_z.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_invert_z.Location = New System.Drawing.Point(430, 210)
        Me.chk_invert_z.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_invert_z.Name = "chk_invert_z"
        Me.chk_invert_z.Size = New System.Drawing.Size(120, 25)
        Me.chk_invert_z.TabIndex = 3072
        Me.chk_invert_z.TabStop = False
        '
        'ud_inertia_x
        '
        Me.ud_inertia_x._automatik = False
        Me.ud_inertia_x._controltag = ""
        Me.ud_inertia_x._increase = -1.0R
        Me.ud_inertia_x._max = 100.0R
        Me.ud_inertia_x._min = 0.0R
        Me.ud_inertia_x._reihenfolgefeld = False
        Me.ud_inertia_x._sprachtag = ""
        Me.ud_inertia_x._standard = 85.0R
        Me.ud_inertia_x._textboxgröße = 100
        Me.ud_inertia_x._unit = Calleza.units.einheit.prozent
        Me.ud_inertia_x._use_steps = True
        Me.ud_inertia_x.BackColor = System.Drawing.Color.White
        Me.ud_inertia_x.Location = New System.Drawing.Point(180, 185)
        Me.ud_inertia_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_inertia_x.Name = "ud_inertia_x"
        Me.ud_inertia_x.Size = New System.Drawing.Size(120, 25)
        Me.ud_inertia_x.TabIndex = 3060
        '
        'chk_invert_y
        '
        Me.chk_invert_y._alignment = Calleza.e_checkboxalign.center
        Me.chk_invert_y._alternativtext = ""
        Me.chk_invert_y._controltag = "axis invert"
        Me.chk_invert_y._sprachtag = ""
        Me.chk_invert_y._standard = False
        Me.chk_invert_y.BackColor = System.Drawing.Color.White
        Me.chk_invert_y.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_invert_y.Location = New System.Drawing.Point(305, 210)
        Me.chk_invert_y.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_invert_y.Name = "chk_invert_y"
        Me.chk_invert_y.Size = New System.Drawing.Size(120, 25)
        Me.chk_invert_y.TabIndex = 3071
        Me.chk_invert_y.TabStop = False
        '
        'ud_inertia_y
        '
        Me.ud_inertia_y._automatik = False
        Me.ud_inertia_y._controltag = ""
        Me.ud_inertia_y._increase = -1.0R
        Me.ud_inertia_y._max = 100.0R
        Me.ud_inertia_y._min = 0.0R
        Me.ud_inertia_y._reihenfolgefeld = False
        Me.ud_inertia_y._sprachtag = ""
        Me.ud_inertia_y._standard = 85.0R
        Me.ud_inertia_y._textboxgröße = 100
        Me.ud_inertia_y._unit = Calleza.units.einheit.prozent
        Me.ud_inertia_y._use_steps = True
        Me.ud_inertia_y.BackColor = System.Drawing.Color.White
        Me.ud_inertia_y.Location = New System.Drawing.Point(305, 185)
        Me.ud_inertia_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_inertia_y.Name = "ud_inertia_y"
        Me.ud_inertia_y.Size = New System.Drawing.Size(120, 25)
        Me.ud_inertia_y.TabIndex = 3061
        '
        'chk_invert_x
        '
        Me.chk_invert_x._alignment = Calleza.e_checkboxalign.center
        Me.chk_invert_x._alternativtext = ""
        Me.chk_invert_x._controltag = "axis invert"
        Me.chk_invert_x._sprachtag = ""
        Me.chk_invert_x._standard = False
        Me.chk_invert_x.BackColor = System.Drawing.Color.White
        Me.chk_invert_x.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_invert_x.Location = New System.Drawing.Point(180, 210)
        Me.chk_invert_x.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_invert_x.Name = "chk_invert_x"
        Me.chk_invert_x.Size = New System.Drawing.Size(120, 25)
        Me.chk_invert_x.TabIndex = 3070
        Me.chk_invert_x.TabStop = False
        '
        'ud_inertia_z
        '
        Me.ud_inertia_z._automatik = False
        Me.ud_inertia_z._controltag = ""
        Me.ud_inertia_z._increase = -1.0R
        Me.ud_inertia_z._max = 100.0R
        Me.ud_inertia_z._min = 0.0R
        Me.ud_inertia_z._reihenfolgefeld = False
        Me.ud_inertia_z._sprachtag = ""
        Me.ud_inertia_z._standard = 85.0R
        Me.ud_inertia_z._textboxgröße = 100
        Me.ud_inertia_z._unit = Calleza.units.einheit.prozent
        Me.ud_inertia_z._use_steps = True
        Me.ud_inertia_z.BackColor = System.Drawing.Color.White
        Me.ud_inertia_z.Location = New System.Drawing.Point(430, 185)
        Me.ud_inertia_z.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_inertia_z.Name = "ud_inertia_z"
        Me.ud_inertia_z.Size = New System.Drawing.Size(120, 25)
        Me.ud_inertia_z.TabIndex = 3062
        '
        'ud_steps_rev_z
        '
        Me.ud_steps_rev_z._automatik = False
        Me.ud_steps_rev_z._controltag = "steps_rev"
        Me.ud_steps_rev_z._increase = -1.0R
        Me.ud_steps_rev_z._max = 100000.0R
        Me.ud_steps_rev_z._min = 1.0R
    End Sub

End Class
