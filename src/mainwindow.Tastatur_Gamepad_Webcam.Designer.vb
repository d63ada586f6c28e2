Partial Class mainwindow
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(mainwindow))
        Me.lbl_keyboard_speed_5.Size = New System.Drawing.Size(135, 25)
        Me.lbl_keyboard_speed_5.TabIndex = 1120
        Me.lbl_keyboard_speed_5.Text = "Geschwindigkeit 5:"
        Me.lbl_keyboard_speed_5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lbl_keyboard_speed_4._sprachtag = "lbl_keyboard_speed;4"
        Me.lbl_keyboard_speed_4.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed_4.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_keyboard_speed_4.Location = New System.Drawing.Point(420, 135)
        Me.lbl_keyboard_speed_4.Name = "lbl_keyboard_speed_4"
        Me.lbl_keyboard_speed_4.Size = New System.Drawing.Size(135, 25)
        Me.lbl_keyboard_speed_4.TabIndex = 1119
        Me.lbl_keyboard_speed_4.Text = "Geschwindigkeit 4:"
        Me.lbl_keyboard_speed_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_keyboard_speed_3
        '
        Me.lbl_keyboard_speed_3._sprachtag = "lbl_keyboard_speed;3"
        Me.lbl_keyboard_speed_3.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed_3.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_keyboard_speed_3.Location = New System.Drawing.Point(420, 110)
        Me.lbl_keyboard_speed_3.Name = "lbl_keyboard_speed_3"
        Me.lbl_keyboard_speed_3.Size = New System.Drawing.Size(135, 25)
        Me.lbl_keyboard_speed_3.TabIndex = 1118
        Me.lbl_keyboard_speed_3.Text = "Geschwindigkeit 3:"
        Me.lbl_keyboard_speed_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'edt_key_19
        '
        Me.edt_key_19._controltag = "19"
        Me.edt_key_19._sprachtag = "edt_dir_key"
        Me.edt_key_19.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_19.Location = New System.Drawing.Point(560, 160)
        Me.edt_key_19.Name = "edt_key_19"
        Me.edt_key_19.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_19.TabIndex = 1117
        Me.edt_key_19.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_18
        '
        Me.edt_key_18._controltag = "18"
        Me.edt_key_18._sprachtag = "edt_dir_key"
        Me.edt_key_18.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_18.Location = New System.Drawing.Point(560, 135)
        Me.edt_key_18.Name = "edt_key_18"
        Me.edt_key_18.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_18.TabIndex = 1116
        Me.edt_key_18.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_17
        '
        Me.edt_key_17._controltag = "17"
        Me.edt_key_17._sprachtag = "edt_dir_key"
        Me.edt_key_17.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_17.Location = New System.Drawing.Point(560, 110)
        Me.edt_key_17.Name = "edt_key_17"
        Me.edt_key_17.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_17.TabIndex = 1115
        Me.edt_key_17.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ud_speed_4
        '
        Me.ud_speed_4._automatik = False
        Me.ud_speed_4._controltag = ""
        Me.ud_speed_4._increase = -1.0R
        Me.ud_speed_4._max = 100000.0R
        Me.ud_speed_4._min = 0.0R
        Me.ud_speed_4._reihenfolgefeld = False
        Me.ud_speed_4._sprachtag = ""
        Me.ud_speed_4._standard = 0.0R
        Me.ud_speed_4._textboxgröße = 100
        Me.ud_speed_4._unit = Global.Calleza.units.einheit.feed
        Me.ud_speed_4._use_steps = True
        Me.ud_speed_4.BackColor = System.Drawing.Color.White
        Me.ud_speed_4.Location = New System.Drawing.Point(645, 135)
        Me.ud_speed_4.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_4.Name = "ud_speed_4"
        Me.ud_speed_4.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_4.TabIndex = 1113
        '
        'ud_speed_1
        '
        Me.ud_speed_1._automatik = False
        Me.ud_speed_1._controltag = ""
        Me.ud_speed_1._increase = -1.0R
        Me.ud_speed_1._max = 100000.0R
        Me.ud_speed_1._min = 0.0R
        Me.ud_speed_1._reihenfolgefeld = False
        Me.ud_speed_1._sprachtag = ""
        Me.ud_speed_1._standard = 0.0R
        Me.ud_speed_1._textboxgröße = 100
        Me.ud_speed_1._unit = Global.Calleza.units.einheit.feed
        Me.ud_speed_1._use_steps = True
        Me.ud_speed_1.BackColor = System.Drawing.Color.White
        Me.ud_speed_1.Location = New System.Drawing.Point(645, 60)
        Me.ud_speed_1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_1.Name = "ud_speed_1"
        Me.ud_speed_1.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_1.TabIndex = 1112
        '
        'ud_speed_5
        '
        Me.ud_speed_5._automatik = False
        Me.ud_speed_5._controltag = ""
        Me.ud_speed_5._increase = -1.0R
        Me.ud_speed_5._max = 100000.0R
        Me.ud_speed_5._min = 0.0R
        Me.ud_speed_5._reihenfolgefeld = False
        Me.ud_speed_5._sprachtag = ""
        Me.ud_speed_5._standard = 0.0R
        Me.ud_speed_5._textboxgröße = 100
        Me.ud_speed_5._unit = Global.Calleza.units.einheit.feed
        Me.ud_speed_5._use_steps = True
        Me.ud_speed_5.BackColor = System.Drawing.Color.White
        Me.ud_speed_5.Location = New System.Drawing.Point(645, 160)
        Me.ud_speed_5.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_5.Name = "ud_speed_5"
        Me.ud_speed_5.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_5.TabIndex = 1111
        '
        'ud_speed_3
        '
        Me.ud_speed_3._automatik = False
        Me.ud_speed_3._controltag = ""
        Me.ud_speed_3._increase = -1.0R
        Me.ud_speed_3._max = 100000.0R
        Me.ud_speed_3._min = 0.0R
        Me.ud_speed_3._reihenfolgefeld = False
        Me.ud_speed_3._sprachtag = ""
        Me.ud_speed_3._standard = 0.0R
        Me.ud_speed_3._textboxgröße = 100
        Me.ud_speed_3._unit = Global.Calleza.units.einheit.feed
        Me.ud_speed_3._use_steps = True
        Me.ud_speed_3.BackColor = System.Drawing.Color.White
        Me.ud_speed_3.Location = New System.Drawing.Point(645, 110)
        Me.ud_speed_3.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_3.Name = "ud_speed_3"
        Me.ud_speed_3.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_3.TabIndex = 1110
        '
        'ud_speed_2
        '
        Me.ud_speed_2._automatik = False
        Me.ud_speed_2._controltag = ""
        Me.ud_speed_2._increase = -1.0R
        Me.ud_speed_2._max = 100000.0R
        Me.ud_speed_2._min = 0.0R
        Me.ud_speed_2._reihenfolgefeld = False
        Me.ud_speed_2._sprachtag = ""
        Me.ud_speed_2._standard = 0.0R
        Me.ud_speed_2._textboxgröße = 100
        Me.ud_speed_2._unit = Global.Calleza.units.einheit.feed
        Me.ud_speed_2._use_steps = True
        Me.ud_speed_2.BackColor = System.Drawing.Color.White
        Me.ud_speed_2.Location = New System.Drawing.Point(645, 85)
        Me.ud_speed_2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_speed_2.Name = "ud_speed_2"
        Me.ud_speed_2.Size = New System.Drawing.Size(120, 21)
        Me.ud_speed_2.TabIndex = 1109
        '
        'edt_key_16
        '
        Me.edt_key_16._controltag = "16"
        Me.edt_key_16._sprachtag = "edt_dir_key"
        Me.edt_key_16.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_16.Location = New System.Drawing.Point(560, 85)
        Me.edt_key_16.Name = "edt_key_16"
        Me.edt_key_16.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_16.TabIndex = 1107
        Me.edt_key_16.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_15
        '
        Me.edt_key_15._controltag = "15"
        Me.edt_key_15._sprachtag = "edt_dir_key"
        Me.edt_key_15.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_15.Location = New System.Drawing.Point(560, 35)
        Me.edt_key_15.Name = "edt_key_15"
        Me.edt_key_15.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_15.TabIndex = 1106
        Me.edt_key_15.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lbl_keyboard_speed_2
        '
        Me.lbl_keyboard_speed_2._sprachtag = "lbl_keyboard_speed;2"
        Me.lbl_keyboard_speed_2.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed_2.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_keyboard_speed_2.Location = New System.Drawing.Point(420, 85)
        Me.lbl_keyboard_speed_2.Name = "lbl_keyboard_speed_2"
        Me.lbl_keyboard_speed_2.Size = New System.Drawing.Size(135, 25)
        Me.lbl_keyboard_speed_2.TabIndex = 1105
        Me.lbl_keyboard_speed_2.Text = "Geschwindigkeit 2:"
        Me.lbl_keyboard_speed_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_keyboard_speed
        '
        Me.lbl_keyboard_speed._sprachtag = "lbl_keyboard_speed;1"
        Me.lbl_keyboard_speed.BackColor = System.Drawing.Color.White
        Me.lbl_keyboard_speed.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_keyboard_speed.Location = New System.Drawing.Point(420, 60)
        Me.lbl_keyboard_speed.Name = "lbl_keyboard_speed"
        Me.lbl_keyboard_speed.Size = New System.Drawing.Size(135, 25)
        Me.lbl_keyboard_speed.TabIndex = 1104
        Me.lbl_keyboard_speed.Text = "Geschwindigkeit 1:"
        Me.lbl_keyboard_speed.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lbl_feed
        '
        Me.lbl_feed._sprachtag = "lbl_feed"
        Me.lbl_feed.BackColor = System.Drawing.Color.White
        Me.lbl_feed.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_feed.Location = New System.Drawing.Point(645, 5)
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
        Me.lbl_key.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_key.Location = New System.Drawing.Point(560, 5)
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
        Me.lbl_speed_level_step.Font = New System.Drawing.Font("Arial", 9.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle))
        Me.lbl_speed_level_step.Location = New System.Drawing.Point(420, 35)
        Me.lbl_speed_level_step.Name = "lbl_speed_level_step"
        Me.lbl_speed_level_step.Size = New System.Drawing.Size(135, 25)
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
        Me.edt_key_13.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_key_13.Location = New System.Drawing.Point(10, 380)
        Me.edt_key_13.Name = "edt_key_13"
        Me.edt_key_13.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_13.TabIndex = 1100
        '
        'edt_key_12
        '
        Me.edt_key_12._controltag = "12"
        Me.edt_key_12._sprachtag = "edt_spindleoverride_up"
        Me.edt_key_12._textboxgröße = 80
        Me.edt_key_12.BackColor = System.Drawing.Color.White
        Me.edt_key_12.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_key_12.Location = New System.Drawing.Point(10, 355)
        Me.edt_key_12.Name = "edt_key_12"
        Me.edt_key_12.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_12.TabIndex = 1099
        '
        'edt_key_11
        '
        Me.edt_key_11._controltag = "11"
        Me.edt_key_11._sprachtag = "edt_feedoverride_down"
        Me.edt_key_11._textboxgröße = 80
        Me.edt_key_11.BackColor = System.Drawing.Color.White
        Me.edt_key_11.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_key_11.Location = New System.Drawing.Point(10, 330)
        Me.edt_key_11.Name = "edt_key_11"
        Me.edt_key_11.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_11.TabIndex = 1098
        '
        'edt_key_10
        '
        Me.edt_key_10._controltag = "10"
        Me.edt_key_10._sprachtag = "edt_feedoverride_up"
        Me.edt_key_10._textboxgröße = 80
        Me.edt_key_10.BackColor = System.Drawing.Color.White
        Me.edt_key_10.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_key_10.Location = New System.Drawing.Point(10, 305)
        Me.edt_key_10.Name = "edt_key_10"
        Me.edt_key_10.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_10.TabIndex = 1097
        '
        'edt_key_14
        '
        Me.edt_key_14._controltag = "14"
        Me.edt_key_14._sprachtag = "edt_hotkey"
        Me.edt_key_14._textboxgröße = 80
        Me.edt_key_14.BackColor = System.Drawing.Color.White
        Me.edt_key_14.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_key_14.Location = New System.Drawing.Point(10, 405)
        Me.edt_key_14.Name = "edt_key_14"
        Me.edt_key_14.Size = New System.Drawing.Size(380, 21)
        Me.edt_key_14.TabIndex = 1096
        '
        'edt_key_01
        '
        Me.edt_key_01._controltag = "1"
        Me.edt_key_01._sprachtag = "edt_dir_key"
        Me.edt_key_01.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_01.Location = New System.Drawing.Point(250, 40)
        Me.edt_key_01.Name = "edt_key_01"
        Me.edt_key_01.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_01.TabIndex = 1075
        Me.edt_key_01.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_02
        '
        Me.edt_key_02._controltag = "2"
        Me.edt_key_02._sprachtag = "edt_dir_key"
        Me.edt_key_02.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_02.Location = New System.Drawing.Point(335, 140)
        Me.edt_key_02.Name = "edt_key_02"
        Me.edt_key_02.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_02.TabIndex = 1068
        Me.edt_key_02.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_09
        '
        Me.edt_key_09._controltag = "9"
        Me.edt_key_09._sprachtag = "edt_dir_key"
        Me.edt_key_09.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_09.Location = New System.Drawing.Point(310, 275)
        Me.edt_key_09.Name = "edt_key_09"
        Me.edt_key_09.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_09.TabIndex = 1077
        Me.edt_key_09.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_03
        '
        Me.edt_key_03._controltag = "3"
        Me.edt_key_03._sprachtag = "edt_dir_key"
        Me.edt_key_03.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_03.Location = New System.Drawing.Point(250, 240)
        Me.edt_key_03.Name = "edt_key_03"
        Me.edt_key_03.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_03.TabIndex = 1069
        Me.edt_key_03.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_08
        '
        Me.edt_key_08._controltag = "8"
        Me.edt_key_08._sprachtag = "edt_dir_key"
        Me.edt_key_08.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_08.Location = New System.Drawing.Point(310, 5)
        Me.edt_key_08.Name = "edt_key_08"
        Me.edt_key_08.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_08.TabIndex = 1076
        Me.edt_key_08.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_04
        '
        Me.edt_key_04._controltag = "4"
        Me.edt_key_04._sprachtag = "edt_dir_key"
        Me.edt_key_04.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_04.Location = New System.Drawing.Point(175, 275)
        Me.edt_key_04.Name = "edt_key_04"
        Me.edt_key_04.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_04.TabIndex = 1070
        Me.edt_key_04.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_05
        '
        Me.edt_key_05._controltag = "5"
        Me.edt_key_05._sprachtag = "edt_dir_key"
        Me.edt_key_05.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_05.Location = New System.Drawing.Point(100, 240)
        Me.edt_key_05.Name = "edt_key_05"
        Me.edt_key_05.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_05.TabIndex = 1071
        Me.edt_key_05.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_00
        '
        Me.edt_key_00._controltag = "0"
        Me.edt_key_00._sprachtag = "edt_dir_key"
        Me.edt_key_00.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_00.Location = New System.Drawing.Point(175, 5)
        Me.edt_key_00.Name = "edt_key_00"
        Me.edt_key_00.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_00.TabIndex = 1074
        Me.edt_key_00.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_06
        '
        Me.edt_key_06._controltag = "6"
        Me.edt_key_06._sprachtag = "edt_dir_key"
        Me.edt_key_06.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_06.Location = New System.Drawing.Point(10, 140)
        Me.edt_key_06.Name = "edt_key_06"
        Me.edt_key_06.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_06.TabIndex = 1072
        Me.edt_key_06.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'edt_key_07
        '
        Me.edt_key_07._controltag = "7"
        Me.edt_key_07._sprachtag = "edt_dir_key"
        Me.edt_key_07.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.edt_key_07.Location = New System.Drawing.Point(100, 40)
        Me.edt_key_07.Name = "edt_key_07"
        Me.edt_key_07.Size = New System.Drawing.Size(80, 21)
        Me.edt_key_07.TabIndex = 1073
        Me.edt_key_07.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'pic_manual_move
        '
        Me.pic_manual_move.Location = New System.Drawing.Point(90, 27)
        Me.pic_manual_move.Name = "pic_manual_move"
        Me.pic_manual_move.Size = New System.Drawing.Size(290, 245)
        Me.pic_manual_move.TabIndex = 1122
        Me.pic_manual_move.TabStop = False
        '
        'tab_controller_gamepad
        '
        Me.tab_controller_gamepad._controltag = ""
        Me.tab_controller_gamepad._sprachtag = ""
        Me.tab_controller_gamepad.BackColor = System.Drawing.Color.White
        Me.tab_controller_gamepad.Controls.Add(Me.ud_gamepad_speed2)
        Me.tab_controller_gamepad.Controls.Add(Me.ud_gamepad_speed1)
        Me.tab_controller_gamepad.Controls.Add(Me.ct_gamepad_help)
        Me.tab_controller_gamepad.Controls.Add(Me.chk_gamepad)
        Me.tab_controller_gamepad.Location = New System.Drawing.Point(4, 22)
        Me.tab_controller_gamepad.Name = "tab_controller_gamepad"
        Me.tab_controller_gamepad.Size = New System.Drawing.Size(1226, 567)
        Me.tab_controller_gamepad.TabIndex = 5
        Me.tab_controller_gamepad.Text = "Gamepad"
        '
        'ud_gamepad_speed2
        '
        Me.ud_gamepad_speed2._automatik = False
        Me.ud_gamepad_speed2._controltag = ""
        Me.ud_gamepad_speed2._increase = -1.0R
        Me.ud_gamepad_speed2._max = 100.0R
        Me.ud_gamepad_speed2._min = 1.0R
        Me.ud_gamepad_speed2._reihenfolgefeld = False
        Me.ud_gamepad_speed2._sprachtag = "ud_gamepad_speed2"
        Me.ud_gamepad_speed2._standard = 100.0R
        Me.ud_gamepad_speed2._textboxgröße = 80
        Me.ud_gamepad_speed2._unit = Global.Calleza.units.einheit.prozent
        Me.ud_gamepad_speed2._use_steps = True
        Me.ud_gamepad_speed2.BackColor = System.Drawing.Color.White
        Me.ud_gamepad_speed2.Location = New System.Drawing.Point(5, 55)
        Me.ud_gamepad_speed2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_gamepad_speed2.Name = "ud_gamepad_speed2"
        Me.ud_gamepad_speed2.Size = New System.Drawing.Size(275, 21)
        Me.ud_gamepad_speed2.TabIndex = 1086
        '
        'ud_gamepad_speed1
        '
        Me.ud_gamepad_speed1._automatik = False
        Me.ud_gamepad_speed1._controltag = ""
        Me.ud_gamepad_speed1._increase = -1.0R
        Me.ud_gamepad_speed1._max = 100.0R
        Me.ud_gamepad_speed1._min = 1.0R
        Me.ud_gamepad_speed1._reihenfolgefeld = False
        Me.ud_gamepad_speed1._sprachtag = "ud_gamepad_speed1"
        Me.ud_gamepad_speed1._standard = 2.0R
        Me.ud_gamepad_speed1._textboxgröße = 80
        Me.ud_gamepad_speed1._unit = Global.Calleza.units.einheit.prozent
        Me.ud_gamepad_speed1._use_steps = True
        Me.ud_gamepad_speed1.BackColor = System.Drawing.Color.White
        Me.ud_gamepad_speed1.Location = New System.Drawing.Point(5, 30)
        Me.ud_gamepad_speed1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_gamepad_speed1.Name = "ud_gamepad_speed1"
        Me.ud_gamepad_speed1.Size = New System.Drawing.Size(275, 21)
        Me.ud_gamepad_speed1.TabIndex = 1085
        '
        'ct_gamepad_help
        '
        Me.ct_gamepad_help._controltag = ""
        Me.ct_gamepad_help._document = ""
        Me.ct_gamepad_help._sprachtag = "tab_controller_gamepad_tip"
        Me.ct_gamepad_help.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ct_gamepad_help.BackColor = System.Drawing.Color.White
        Me.ct_gamepad_help.has_scrollbar = True
        Me.ct_gamepad_help.Location = New System.Drawing.Point(285, 3)
        Me.ct_gamepad_help.Name = "ct_gamepad_help"
        Me.ct_gamepad_help.Size = New System.Drawing.Size(938, 562)
        Me.ct_gamepad_help.TabIndex = 1084
        '
        'chk_gamepad
        '
        Me.chk_gamepad._alignment = Global.Calleza.e_checkboxalign.right
        Me.chk_gamepad._alternativtext = ""
        Me.chk_gamepad._controltag = "gamepad"
        Me.chk_gamepad._sprachtag = "chk_gamepad"
        Me.chk_gamepad._standard = False
        Me.chk_gamepad.BackColor = System.Drawing.Color.White
        Me.chk_gamepad.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chk_gamepad.Location = New System.Drawing.Point(5, 5)
        Me.chk_gamepad.Margin = New System.Windows.Forms.Padding(4)
        Me.chk_gamepad.Name = "chk_gamepad"
        Me.chk_gamepad.Size = New System.Drawing.Size(275, 25)
        Me.chk_gamepad.TabIndex = 1083
        '
        'tab_controller_webcam
        '
        Me.tab_controller_webcam._controltag = ""
        Me.tab_controller_webcam._sprachtag = ""
        Me.tab_controller_webcam.BackColor = System.Drawing.Color.White
        Me.tab_controller_webcam.Controls.Add(Me.edt_webcam_path)
        Me.tab_controller_webcam.Controls.Add(Me.ct_webcam)
        Me.tab_controller_webcam.Controls.Add(Me.ud_webcam_shift_y)
        Me.tab_controller_webcam.Controls.Add(Me.ud_webcam_shift_x)
        Me.tab_controller_webcam.Controls.Add(Me.ud_border_bottom)
        Me.tab_controller_webcam.Controls.Add(Me.ud_border_top)
        Me.tab_controller_webcam.Controls.Add(Me.ud_border_right)
        Me.tab_controller_webcam.Controls.Add(Me.ud_border_left)
        Me.tab_controller_webcam.Controls.Add(Me.btn_search)
        Me.tab_controller_webcam.Location = New System.Drawing.Point(4, 22)
        Me.tab_controller_webcam.Name = "tab_controller_webcam"
        Me.tab_controller_webcam.Size = New System.Drawing.Size(1226, 567)
        Me.tab_controller_webcam.TabIndex = 6
        Me.tab_controller_webcam.Text = "Webcam"
        '
        'edt_webcam_path
        '
        Me.edt_webcam_path._controltag = "webcam path"
        Me.edt_webcam_path._sprachtag = "edt_webcam_path"
        Me.edt_webcam_path._textboxgröße = 120
        Me.edt_webcam_path.BackColor = System.Drawing.Color.White
        Me.edt_webcam_path.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_webcam_path.Location = New System.Drawing.Point(5, 5)
        Me.edt_webcam_path.Name = "edt_webcam_path"
        Me.edt_webcam_path.Size = New System.Drawing.Size(330, 21)
        Me.edt_webcam_path.TabIndex = 1090
        '
        'ct_webcam
        '
        Me.ct_webcam._controltag = ""
        Me.ct_webcam._document = ""
        Me.ct_webcam._sprachtag = "tab_controller_webcam_tip"
        Me.ct_webcam.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ct_webcam.BackColor = System.Drawing.Color.White
        Me.ct_webcam.has_scrollbar = True
        Me.ct_webcam.Location = New System.Drawing.Point(360, 5)
        Me.ct_webcam.Name = "ct_webcam"
        Me.ct_webcam.Size = New System.Drawing.Size(860, 562)
        Me.ct_webcam.TabIndex = 1089
        '
        'ud_webcam_shift_y
        '
        Me.ud_webcam_shift_y._automatik = False
        Me.ud_webcam_shift_y._controltag = ""
        Me.ud_webcam_shift_y._increase = -1.0R
        Me.ud_webcam_shift_y._max = 10000.0R
        Me.ud_webcam_shift_y._min = -10000.0R
        Me.ud_webcam_shift_y._reihenfolgefeld = False
        Me.ud_webcam_shift_y._sprachtag = "ud_webcam_shift_y"
        Me.ud_webcam_shift_y._standard = 0.0R
        Me.ud_webcam_shift_y._textboxgröße = 120
        Me.ud_webcam_shift_y._unit = Global.Calleza.units.einheit.length
        Me.ud_webcam_shift_y._use_steps = True
        Me.ud_webcam_shift_y.BackColor = System.Drawing.Color.White
        Me.ud_webcam_shift_y.Location = New System.Drawing.Point(5, 155)
        Me.ud_webcam_shift_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_webcam_shift_y.Name = "ud_webcam_shift_y"
        Me.ud_webcam_shift_y.Size = New System.Drawing.Size(350, 25)
        Me.ud_webcam_shift_y.TabIndex = 1073
        '
        'ud_webcam_shift_x
        '
        Me.ud_webcam_shift_x._automatik = False
        Me.ud_webcam_shift_x._controltag = ""
        Me.ud_webcam_shift_x._increase = -1.0R
        Me.ud_webcam_shift_x._max = 10000.0R
        Me.ud_webcam_shift_x._min = -10000.0R
        Me.ud_webcam_shift_x._reihenfolgefeld = False
        Me.ud_webcam_shift_x._sprachtag = "ud_webcam_shift_x"
        Me.ud_webcam_shift_x._standard = 0.0R
        Me.ud_webcam_shift_x._textboxgröße = 120
        Me.ud_webcam_shift_x._unit = Global.Calleza.units.einheit.length
        Me.ud_webcam_shift_x._use_steps = True
        Me.ud_webcam_shift_x.BackColor = System.Drawing.Color.White
        Me.ud_webcam_shift_x.Location = New System.Drawing.Point(5, 130)
        Me.ud_webcam_shift_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_webcam_shift_x.Name = "ud_webcam_shift_x"
        Me.ud_webcam_shift_x.Size = New System.Drawing.Size(350, 25)
        Me.ud_webcam_shift_x.TabIndex = 1072
        '
        'ud_border_bottom
        '
        Me.ud_border_bottom._automatik = False
        Me.ud_border_bottom._controltag = ""
        Me.ud_border_bottom._increase = -1.0R
        Me.ud_border_bottom._max = 10000.0R
        Me.ud_border_bottom._min = 0.0R
        Me.ud_border_bottom._reihenfolgefeld = False
        Me.ud_border_bottom._sprachtag = "ud_border_bottom"
        Me.ud_border_bottom._standard = 0.0R
        Me.ud_border_bottom._textboxgröße = 120
        Me.ud_border_bottom._unit = Global.Calleza.units.einheit.int
        Me.ud_border_bottom._use_steps = True
        Me.ud_border_bottom.BackColor = System.Drawing.Color.White
        Me.ud_border_bottom.Location = New System.Drawing.Point(5, 105)
        Me.ud_border_bottom.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_border_bottom.Name = "ud_border_bottom"
        Me.ud_border_bottom.Size = New System.Drawing.Size(350, 25)
        Me.ud_border_bottom.TabIndex = 1071
        '
        'ud_border_top
        '
        Me.ud_border_top._automatik = False
        Me.ud_border_top._controltag = ""
        Me.ud_border_top._increase = -1.0R
        Me.ud_border_top._max = 10000.0R
        Me.ud_border_top._min = 0.0R
        Me.ud_border_top._reihenfolgefeld = False
        Me.ud_border_top._sprachtag = "ud_border_top"
        Me.ud_border_top._standard = 0.0R
        Me.ud_border_top._textboxgröße = 120
        Me.ud_border_top._unit = Global.Calleza.units.einheit.int
        Me.ud_border_top._use_steps = True
        Me.ud_border_top.BackColor = System.Drawing.Color.White
        Me.ud_border_top.Location = New System.Drawing.Point(5, 80)
        Me.ud_border_top.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_border_top.Name = "ud_border_top"
        Me.ud_border_top.Size = New System.Drawing.Size(350, 25)
        Me.ud_border_top.TabIndex = 1070
        '
        'ud_border_right
        '
        Me.ud_border_right._automatik = False
        Me.ud_border_right._controltag = ""
        Me.ud_border_right._increase = -1.0R
        Me.ud_border_right._max = 10000.0R
        Me.ud_border_right._min = 0.0R
        Me.ud_border_right._reihenfolgefeld = False
        Me.ud_border_right._sprachtag = "ud_border_right"
        Me.ud_border_right._standard = 0.0R
        Me.ud_border_right._textboxgröße = 120
        Me.ud_border_right._unit = Global.Calleza.units.einheit.int
        Me.ud_border_right._use_steps = True
        Me.ud_border_right.BackColor = System.Drawing.Color.White
        Me.ud_border_right.Location = New System.Drawing.Point(5, 55)
        Me.ud_border_right.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_border_right.Name = "ud_border_right"
        Me.ud_border_right.Size = New System.Drawing.Size(350, 25)
        Me.ud_border_right.TabIndex = 1069
        '
        'ud_border_left
        '
        Me.ud_border_left._automatik = False
        Me.ud_border_left._controltag = ""
        Me.ud_border_left._increase = -1.0R
        Me.ud_border_left._max = 10000.0R
        Me.ud_border_left._min = 0.0R
        Me.ud_border_left._reihenfolgefeld = False
        Me.ud_border_left._sprachtag = "ud_border_left"
        Me.ud_border_left._standard = 0.0R
        Me.ud_border_left._textboxgröße = 120
        Me.ud_border_left._unit = Global.Calleza.units.einheit.int
        Me.ud_border_left._use_steps = True
        Me.ud_border_left.BackColor = System.Drawing.Color.White
        Me.ud_border_left.Location = New System.Drawing.Point(5, 30)
        Me.ud_border_left.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_border_left.Name = "ud_border_left"
        Me.ud_border_left.Size = New System.Drawing.Size(350, 25)
        Me.ud_border_left.TabIndex = 1068
        '
        'btn_search
        '
        Me.btn_search._alternativtext = ""
        Me.btn_search._controltag = "cam app search"
        Me.btn_search._resourcefile = "img_cam"
        Me.btn_search._rotation = 0.0R
        Me.btn_search._sprachtag = "btn_search"
        Me.btn_search._tag2 = ""
        Me.btn_search.aktiv = False
        Me.btn_search.BackgroundImage = CType(resources.GetObject("btn_search.BackgroundImage"), System.Drawing.Image)
        Me.btn_search.Location = New System.Drawing.Point(335, 5)
        Me.btn_search.Name = "btn_search"
        Me.btn_search.Size = New System.Drawing.Size(21, 21)
        Me.btn_search.TabIndex = 1067
        Me.btn_search.TabStop = False
        '
        'mainwindow
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(1264, 682)
        Me.Controls.Add(Me.Tabs)
        Me.Controls.Add(Me.mainmenu)
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MainMenuStrip = Me.mainmenu
        Me.MinimumSize = New System.Drawing.Size(1000, 720)
        Me.Name = "mainwindow"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Calleza"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.mainmenu.ResumeLayout(False)
        Me.mainmenu.PerformLayout()
        Me.mn2_edit.ResumeLayout(False)
        Me.Tabs.ResumeLayout(False)
        Me.tab_workspace.ResumeLayout(False)
        CType(Me.btn_stl_zero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_ok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_deselect_area, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_stl_select_area, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_drawing, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_toolpath, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_transform_flip_v, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_transform_flip_h, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_transform_rotate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_transform_stamp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_transform_tile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_ru, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_rm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_ro, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_mu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_mm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_mo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_lu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_lm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_align_lo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_transform_align, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_group_select, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_group_drill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_shape, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_rectangular, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_transform_scale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_transform_move, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_thread, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_carve, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_point_find_center, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_point_intersection, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_point_auto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_complete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_manual, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_auto, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_right, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_direct, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_left, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_preview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_zero, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_code, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_text, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_circular_pocket, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_drill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_inside, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_outside, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_select, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_engraving, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Anzeige, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_setup.ResumeLayout(False)
        Me.tab_einstellungen2.ResumeLayout(False)
        Me.tab_basics.ResumeLayout(False)
        Me.tab_programs.ResumeLayout(False)
        Me.tab_programs2.ResumeLayout(False)
        Me.tab_preset.ResumeLayout(False)
        CType(Me.btn_pp_save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_pp_open, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_texts.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.tab_prog_start.ResumeLayout(False)
        Me.tab_prog_start.PerformLayout()
        Me.tab_prog_end.ResumeLayout(False)
        Me.tab_prog_end.PerformLayout()
        Me.tab_operation_start.ResumeLayout(False)
        Me.tab_operation_start.PerformLayout()
        Me.tab_tool_change.ResumeLayout(False)
        Me.tab_tool_change.PerformLayout()
        Me.tab_laser.ResumeLayout(False)
        Me.tab_laser.PerformLayout()
        Me.tab_values.ResumeLayout(False)
        Me.tab_values.PerformLayout()
        Me.tab_commands.ResumeLayout(False)
        Me.tab_formatting.ResumeLayout(False)
        Me.tab_formatting.PerformLayout()
        Me.tab_controller.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.tab_controller_basics.ResumeLayout(False)
        CType(Me.btn_controller_restore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_cnc_save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_cnc_open, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl3.ResumeLayout(False)
        Me.tab_cnc_overview.ResumeLayout(False)
        Me.tab_cnc_installation.ResumeLayout(False)
        Me.tab_cnc_tuning.ResumeLayout(False)
        Me.grp_status.ResumeLayout(False)
        CType(Me.btn_apply, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_controller_spindle.ResumeLayout(False)
        Me.tab_controller_inputs.ResumeLayout(False)
        Me.tab_controller_softlimits.ResumeLayout(False)
        Me.tab_controller_tool_probe.ResumeLayout(False)
        Me.tab_controller_tastblock.ResumeLayout(False)
        Me.tab_controller_keyboard.ResumeLayout(False)
        Me.tab_controller_keyboard.PerformLayout()
        CType(Me.pic_manual_move, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_controller_gamepad.ResumeLayout(False)
        Me.tab_controller_webcam.ResumeLayout(False)
        CType(Me.btn_search, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
