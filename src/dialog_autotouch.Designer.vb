<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_autotouch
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
        Me.chk_zero_x = New Calleza.my_checkbox()
        Me.chk_zero_z = New Calleza.my_checkbox()
        Me.chk_zero_y = New Calleza.my_checkbox()
        Me.chk_zero_a = New Calleza.my_checkbox()
        Me.ud_probe_tool_diameter = New Calleza.my_ud()
        Me.ud_tastblock_tiefe = New Calleza.my_ud()
        Me.btn_ok = New Calleza.my_button()
        Me.btn_cancel = New Calleza.my_button()
        Me.ct_autotouch = New Calleza.my_colortext()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chk_zero_x
        '
        Me.chk_zero_x._alignment = Calleza.e_align.right
        Me.chk_zero_x._controltag = ""
        Me.chk_zero_x._sprachtag = "chk_zero_x"
        Me.chk_zero_x._standard = True
        Me.chk_zero_x.BackColor = System.Drawing.Color.White
        Me.chk_zero_x.Location = New System.Drawing.Point(5, 50)
        Me.chk_zero_x.Name = "chk_zero_x"
        Me.chk_zero_x.Size = New System.Drawing.Size(309, 25)
        Me.chk_zero_x.TabIndex = 1
        '
        'chk_zero_z
        '
        Me.chk_zero_z._alignment = Calleza.e_align.right
        Me.chk_zero_z._controltag = ""
        Me.chk_zero_z._sprachtag = "chk_zero_z"
        Me.chk_zero_z._standard = True
        Me.chk_zero_z.BackColor = System.Drawing.Color.White
        Me.chk_zero_z.Location = New System.Drawing.Point(5, 100)
        Me.chk_zero_z.Name = "chk_zero_z"
        Me.chk_zero_z.Size = New System.Drawing.Size(309, 25)
        Me.chk_zero_z.TabIndex = 2
        '
        'chk_zero_y
        '
        Me.chk_zero_y._alignment = Calleza.e_align.right
        Me.chk_zero_y._controltag = ""
        Me.chk_zero_y._sprachtag = "chk_zero_y"
        Me.chk_zero_y._standard = True
        Me.chk_zero_y.BackColor = System.Drawing.Color.White
        Me.chk_zero_y.Location = New System.Drawing.Point(5, 75)
        Me.chk_zero_y.Name = "chk_zero_y"
        Me.chk_zero_y.Size = New System.Drawing.Size(309, 25)
        Me.chk_zero_y.TabIndex = 3
        '
        'chk_zero_a
        '
        Me.chk_zero_a._alignment = Calleza.e_align.right
        Me.chk_zero_a._controltag = ""
        Me.chk_zero_a._sprachtag = "chk_zero_a"
        Me.chk_zero_a._standard = False
        Me.chk_zero_a.BackColor = System.Drawing.Color.White
        Me.chk_zero_a.Location = New System.Drawing.Point(5, 125)
        Me.chk_zero_a.Name = "chk_zero_a"
        Me.chk_zero_a.Size = New System.Drawing.Size(309, 25)
        Me.chk_zero_a.TabIndex = 4
        '
        'ud_probe_tool_diameter
        '
        Me.ud_probe_tool_diameter._automatik = False
        Me.ud_probe_tool_diameter._controltag = "diameter"
        Me.ud_probe_tool_diameter._increase = -1.0R
        Me.ud_probe_tool_diameter._max = 100.0R
        Me.ud_probe_tool_diameter._min = 0.0R
        Me.ud_probe_tool_diameter._sprachtag = "ud_probe_tool_diameter"
        Me.ud_probe_tool_diameter._standard = 8.0R
        Me.ud_probe_tool_diameter._textboxgröße = 80
        Me.ud_probe_tool_diameter._unit = Calleza.e_unit.length
        Me.ud_probe_tool_diameter._use_steps = True
        Me.ud_probe_tool_diameter.BackColor = System.Drawing.Color.White
        Me.ud_probe_tool_diameter.Location = New System.Drawing.Point(5, 5)
        Me.ud_probe_tool_diameter.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_probe_tool_diameter.Name = "ud_probe_tool_diameter"
        Me.ud_probe_tool_diameter.Size = New System.Drawing.Size(309, 21)
        Me.ud_probe_tool_diameter.TabIndex = 1091
        '
        'ud_tastblock_tiefe
        '
        Me.ud_tastblock_tiefe._automatik = False
        Me.ud_tastblock_tiefe._controltag = ""
        Me.ud_tastblock_tiefe._increase = -1.0R
        Me.ud_tastblock_tiefe._max = 100.0R
        Me.ud_tastblock_tiefe._min = 0.1R
        Me.ud_tastblock_tiefe._sprachtag = "ud_tastblock_tiefe"
        Me.ud_tastblock_tiefe._standard = 10.0R
        Me.ud_tastblock_tiefe._textboxgröße = 80
        Me.ud_tastblock_tiefe._unit = Calleza.e_unit.length
        Me.ud_tastblock_tiefe._use_steps = True
        Me.ud_tastblock_tiefe.BackColor = System.Drawing.Color.White
        Me.ud_tastblock_tiefe.Location = New System.Drawing.Point(5, 30)
        Me.ud_tastblock_tiefe.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tastblock_tiefe.Name = "ud_tastblock_tiefe"
        Me.ud_tastblock_tiefe.Size = New System.Drawing.Size(309, 21)
        Me.ud_tastblock_tiefe.TabIndex = 1113
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._pic = "img_yes"
        Me.btn_ok._rotation = 0.0R
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok._t_str = ""
        Me.btn_ok.Location = New System.Drawing.Point(171, 150)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1114
        Me.btn_ok.TabStop = False
        '
        'btn_cancel
        '
        Me.btn_cancel._controltag = "cancel"
        Me.btn_cancel._pic = "img_no"
        Me.btn_cancel._rotation = 0.0R
        Me.btn_cancel._sprachtag = "btn_cancel"
        Me.btn_cancel._t_str = ""
        Me.btn_cancel.Location = New System.Drawing.Point(5, 150)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(140, 30)
        Me.btn_cancel.TabIndex = 1115
        Me.btn_cancel.TabStop = False
        '
        'ct_autotouch
        '
        Me.ct_autotouch._controltag = ""
        Me.ct_autotouch._document = ""
        Me.ct_autotouch._sprachtag = "dialog_autotouch_tip"
        Me.ct_autotouch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ct_autotouch._has_scrollbar = False
        Me.ct_autotouch.Location = New System.Drawing.Point(320, 5)
        Me.ct_autotouch.Name = "ct_autotouch"
        Me.ct_autotouch.Size = New System.Drawing.Size(661, 176)
        Me.ct_autotouch.TabIndex = 1116
        '
        'dialog_autotouch
        '
        Me._sprachtag = "dialog_autotouch"
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(984, 184)
        Me.Controls.Add(Me.ct_autotouch)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.ud_tastblock_tiefe)
        Me.Controls.Add(Me.ud_probe_tool_diameter)
        Me.Controls.Add(Me.chk_zero_a)
        Me.Controls.Add(Me.chk_zero_y)
        Me.Controls.Add(Me.chk_zero_z)
        Me.Controls.Add(Me.chk_zero_x)
        Me.Name = "dialog_autotouch"
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chk_zero_x As Calleza.my_checkbox
    Friend WithEvents chk_zero_z As Calleza.my_checkbox
    Friend WithEvents chk_zero_y As Calleza.my_checkbox
    Friend WithEvents chk_zero_a As Calleza.my_checkbox
    Friend WithEvents ud_probe_tool_diameter As Calleza.my_ud
    Friend WithEvents ud_tastblock_tiefe As Calleza.my_ud
    Friend WithEvents btn_ok As Calleza.my_button
    Friend WithEvents btn_cancel As Calleza.my_button
    Friend WithEvents ct_autotouch As Calleza.my_colortext
End Class
