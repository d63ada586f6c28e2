<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlg_adckonfigurator
    Inherits my_dialog

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ud_adc_cal_voltage_1 = New Calleza.my_ud()
        Me.chk_adc_visible = New Calleza.my_checkbox()
        Me.lst_adc_vref = New Calleza.my_dropdown()
        Me.btn_ok = New Calleza.my_button()
        Me.edt_adc_unit = New Calleza.my_lbltext()
        Me.edt_adc_format = New Calleza.my_lbltext()
        Me.ud_adc_cal_value_1 = New Calleza.my_ud()
        Me.ud_adc_cal_value_2 = New Calleza.my_ud()
        Me.ud_adc_cal_voltage_2 = New Calleza.my_ud()
        Me.ud_adc_range_max = New Calleza.my_ud()
        Me.ud_adc_range_min = New Calleza.my_ud()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ud_adc_cal_voltage_1
        '
        Me.ud_adc_cal_voltage_1._automatik = False
        Me.ud_adc_cal_voltage_1._controltag = ""
        Me.ud_adc_cal_voltage_1._increase = -1.0R
        Me.ud_adc_cal_voltage_1._max = 5.0R
        Me.ud_adc_cal_voltage_1._min = 0.0R
        Me.ud_adc_cal_voltage_1._sprachtag = "ud_adc_cal_voltage_1"
        Me.ud_adc_cal_voltage_1._standard = 0.0R
        Me.ud_adc_cal_voltage_1._textboxgröße = 80
        Me.ud_adc_cal_voltage_1._unit = Calleza.e_unit.float
        Me.ud_adc_cal_voltage_1._use_steps = True
        Me.ud_adc_cal_voltage_1.BackColor = System.Drawing.Color.White
        Me.ud_adc_cal_voltage_1.Location = New System.Drawing.Point(5, 110)
        Me.ud_adc_cal_voltage_1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_adc_cal_voltage_1.Name = "ud_adc_cal_voltage_1"
        Me.ud_adc_cal_voltage_1.Size = New System.Drawing.Size(250, 21)
        Me.ud_adc_cal_voltage_1.TabIndex = 3
        '
        'chk_adc_visible
        '
        Me.chk_adc_visible._alignment = Calleza.e_align.right
        Me.chk_adc_visible._controltag = ""
        Me.chk_adc_visible._sprachtag = "chk_adc_visible"
        Me.chk_adc_visible._standard = False
        Me.chk_adc_visible.BackColor = System.Drawing.Color.White
        Me.chk_adc_visible.Location = New System.Drawing.Point(5, 5)
        Me.chk_adc_visible.Name = "chk_adc_visible"
        Me.chk_adc_visible.Size = New System.Drawing.Size(250, 21)
        Me.chk_adc_visible.TabIndex = 1
        Me.chk_adc_visible.TabStop = False
        '
        'lst_adc_vref
        '
        Me.lst_adc_vref._controltag = ""
        Me.lst_adc_vref._sprachtag = "lst_adc_vref"
        Me.lst_adc_vref._textboxsize = 80
        Me.lst_adc_vref._typ = Calleza.e_dropdown.presets
        Me.lst_adc_vref.BackColor = System.Drawing.Color.White
        Me.lst_adc_vref.Location = New System.Drawing.Point(5, 30)
        Me.lst_adc_vref.Name = "lst_adc_vref"
        Me.lst_adc_vref.Size = New System.Drawing.Size(250, 21)
        Me.lst_adc_vref.TabIndex = 2
        Me.lst_adc_vref.TabStop = False
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "OK"
        Me.btn_ok._pic = ""
        Me.btn_ok._rotation = 0R
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok._t_str = ""
        Me.btn_ok.Location = New System.Drawing.Point(5, 260)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(250, 25)
        Me.btn_ok.TabIndex = 3
        Me.btn_ok.TabStop = False
        '
        'edt_adc_unit
        '
        Me.edt_adc_unit._controltag = ""
        Me.edt_adc_unit._sprachtag = "edt_adc_unit"
        Me.edt_adc_unit._textboxgröße = 100
        Me.edt_adc_unit.BackColor = System.Drawing.Color.White
        Me.edt_adc_unit.Location = New System.Drawing.Point(5, 55)
        Me.edt_adc_unit.Name = "edt_adc_unit"
        Me.edt_adc_unit.Size = New System.Drawing.Size(250, 25)
        Me.edt_adc_unit.TabIndex = 1
        '
        'edt_adc_format
        '
        Me.edt_adc_format._controltag = ""
        Me.edt_adc_format._sprachtag = "edt_adc_format"
        Me.edt_adc_format._textboxgröße = 100
        Me.edt_adc_format.BackColor = System.Drawing.Color.White
        Me.edt_adc_format.Location = New System.Drawing.Point(5, 80)
        Me.edt_adc_format.Name = "edt_adc_format"
        Me.edt_adc_format.Size = New System.Drawing.Size(250, 25)
        Me.edt_adc_format.TabIndex = 2
        '
        'ud_adc_cal_value_1
        '
        Me.ud_adc_cal_value_1._automatik = False
        Me.ud_adc_cal_value_1._controltag = ""
        Me.ud_adc_cal_value_1._increase = -1.0R
        Me.ud_adc_cal_value_1._max = 100000.0R
        Me.ud_adc_cal_value_1._min = -100000.0R
        Me.ud_adc_cal_value_1._sprachtag = "ud_adc_cal_value_1"
        Me.ud_adc_cal_value_1._standard = 0.0R
        Me.ud_adc_cal_value_1._textboxgröße = 80
        Me.ud_adc_cal_value_1._unit = Calleza.e_unit.float
        Me.ud_adc_cal_value_1._use_steps = True
        Me.ud_adc_cal_value_1.BackColor = System.Drawing.Color.White
        Me.ud_adc_cal_value_1.Location = New System.Drawing.Point(5, 135)
        Me.ud_adc_cal_value_1.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_adc_cal_value_1.Name = "ud_adc_cal_value_1"
        Me.ud_adc_cal_value_1.Size = New System.Drawing.Size(250, 21)
        Me.ud_adc_cal_value_1.TabIndex = 4
        '
        'ud_adc_cal_value_2
        '
        Me.ud_adc_cal_value_2._automatik = False
        Me.ud_adc_cal_value_2._controltag = ""
        Me.ud_adc_cal_value_2._increase = -1.0R
        Me.ud_adc_cal_value_2._max = 100000.0R
        Me.ud_adc_cal_value_2._min = -100000.0R
        Me.ud_adc_cal_value_2._sprachtag = "ud_adc_cal_value_2"
        Me.ud_adc_cal_value_2._standard = 0.0R
        Me.ud_adc_cal_value_2._textboxgröße = 80
        Me.ud_adc_cal_value_2._unit = Calleza.e_unit.float
        Me.ud_adc_cal_value_2._use_steps = True
        Me.ud_adc_cal_value_2.BackColor = System.Drawing.Color.White
        Me.ud_adc_cal_value_2.Location = New System.Drawing.Point(5, 185)
        Me.ud_adc_cal_value_2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_adc_cal_value_2.Name = "ud_adc_cal_value_2"
        Me.ud_adc_cal_value_2.Size = New System.Drawing.Size(250, 21)
        Me.ud_adc_cal_value_2.TabIndex = 6
        '
        'ud_adc_cal_voltage_2
        '
        Me.ud_adc_cal_voltage_2._automatik = False
        Me.ud_adc_cal_voltage_2._controltag = ""
        Me.ud_adc_cal_voltage_2._increase = -1.0R
        Me.ud_adc_cal_voltage_2._max = 5.0R
        Me.ud_adc_cal_voltage_2._min = 0.0R
        Me.ud_adc_cal_voltage_2._sprachtag = "ud_adc_cal_voltage_2"
        Me.ud_adc_cal_voltage_2._standard = 0.0R
        Me.ud_adc_cal_voltage_2._textboxgröße = 80
        Me.ud_adc_cal_voltage_2._unit = Calleza.e_unit.float
        Me.ud_adc_cal_voltage_2._use_steps = True
        Me.ud_adc_cal_voltage_2.BackColor = System.Drawing.Color.White
        Me.ud_adc_cal_voltage_2.Location = New System.Drawing.Point(5, 160)
        Me.ud_adc_cal_voltage_2.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_adc_cal_voltage_2.Name = "ud_adc_cal_voltage_2"
        Me.ud_adc_cal_voltage_2.Size = New System.Drawing.Size(250, 21)
        Me.ud_adc_cal_voltage_2.TabIndex = 5
        '
        'ud_adc_range_max
        '
        Me.ud_adc_range_max._automatik = False
        Me.ud_adc_range_max._controltag = ""
        Me.ud_adc_range_max._increase = -1.0R
        Me.ud_adc_range_max._max = 100000.0R
        Me.ud_adc_range_max._min = -100000.0R
        Me.ud_adc_range_max._sprachtag = "ud_adc_range_max"
        Me.ud_adc_range_max._standard = 0.0R
        Me.ud_adc_range_max._textboxgröße = 80
        Me.ud_adc_range_max._unit = Calleza.e_unit.float
        Me.ud_adc_range_max._use_steps = True
        Me.ud_adc_range_max.BackColor = System.Drawing.Color.White
        Me.ud_adc_range_max.Location = New System.Drawing.Point(5, 235)
        Me.ud_adc_range_max.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_adc_range_max.Name = "ud_adc_range_max"
        Me.ud_adc_range_max.Size = New System.Drawing.Size(250, 21)
        Me.ud_adc_range_max.TabIndex = 8
        '
        'ud_adc_range_min
        '
        Me.ud_adc_range_min._automatik = False
        Me.ud_adc_range_min._controltag = ""
        Me.ud_adc_range_min._increase = -1.0R
        Me.ud_adc_range_min._max = 100000.0R
        Me.ud_adc_range_min._min = -100000.0R
        Me.ud_adc_range_min._sprachtag = "ud_adc_range_min"
        Me.ud_adc_range_min._standard = 0.0R
        Me.ud_adc_range_min._textboxgröße = 80
        Me.ud_adc_range_min._unit = Calleza.e_unit.float
        Me.ud_adc_range_min._use_steps = True
        Me.ud_adc_range_min.BackColor = System.Drawing.Color.White
        Me.ud_adc_range_min.Location = New System.Drawing.Point(5, 210)
        Me.ud_adc_range_min.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_adc_range_min.Name = "ud_adc_range_min"
        Me.ud_adc_range_min.Size = New System.Drawing.Size(250, 21)
        Me.ud_adc_range_min.TabIndex = 7
        '
        'dlg_adckonfigurator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(260, 289)
        Me.Controls.Add(Me.ud_adc_range_max)
        Me.Controls.Add(Me.ud_adc_range_min)
        Me.Controls.Add(Me.ud_adc_cal_value_2)
        Me.Controls.Add(Me.ud_adc_cal_voltage_2)
        Me.Controls.Add(Me.ud_adc_cal_value_1)
        Me.Controls.Add(Me.edt_adc_format)
        Me.Controls.Add(Me.edt_adc_unit)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.lst_adc_vref)
        Me.Controls.Add(Me.chk_adc_visible)
        Me.Controls.Add(Me.ud_adc_cal_voltage_1)
        Me.Name = "dlg_adckonfigurator"
        Me.Text = "dlg_adckonfigurator"
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ud_adc_cal_voltage_1 As my_ud
    Friend WithEvents chk_adc_visible As my_checkbox
    Friend WithEvents lst_adc_vref As my_dropdown
    Friend WithEvents btn_ok As my_button
    Friend WithEvents edt_adc_unit As my_lbltext
    Friend WithEvents edt_adc_format As my_lbltext
    Friend WithEvents ud_adc_cal_value_1 As my_ud
    Friend WithEvents ud_adc_cal_value_2 As my_ud
    Friend WithEvents ud_adc_cal_voltage_2 As my_ud
    Friend WithEvents ud_adc_range_max As my_ud
    Friend WithEvents ud_adc_range_min As my_ud
End Class
