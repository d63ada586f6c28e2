<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_surface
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_surface))
        Me.btn_ok = New Calleza.my_button()
        Me.btn_cancel = New Calleza.my_button()
        Me.ud_grid = New Calleza.my_ud()
        Me.ud_retract = New Calleza.my_ud()
        Me.ud_surface_probe_speed = New Calleza.my_ud()
        Me.ct_surface = New Calleza.my_colortext()
        Me.ud_scan_speed = New Calleza.my_ud()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._pic = "img_yes"
        Me.btn_ok._rotation = 0.0R
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"),System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(150, 150)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1090
        Me.btn_ok.TabStop = false
        '
        'btn_cancel
        '
        Me.btn_cancel._controltag = "cancel"
        Me.btn_cancel._pic = "img_no"
        Me.btn_cancel._rotation = 0.0R
        Me.btn_cancel._sprachtag = "btn_cancel"
        Me.btn_cancel.BackgroundImage = CType(resources.GetObject("btn_cancel.BackgroundImage"),System.Drawing.Image)
        Me.btn_cancel.Location = New System.Drawing.Point(5, 150)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(140, 30)
        Me.btn_cancel.TabIndex = 1091
        Me.btn_cancel.TabStop = false
        '
        'ud_grid
        '
        Me.ud_grid._automatik = false
        Me.ud_grid._controltag = "grid"
        Me.ud_grid._increase = -1R
        Me.ud_grid._max = 100R
        Me.ud_grid._min = 0.1R
        Me.ud_grid._sprachtag = "ud_grid"
        Me.ud_grid._standard = 5R
        Me.ud_grid._textboxgröße = 80
        Me.ud_grid._unit = Calleza.e_unit.length
        Me.ud_grid._use_steps = true
        Me.ud_grid.BackColor = System.Drawing.Color.White
        Me.ud_grid.Location = New System.Drawing.Point(5, 5)
        Me.ud_grid.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_grid.Name = "ud_grid"
        Me.ud_grid.Size = New System.Drawing.Size(285, 21)
        Me.ud_grid.TabIndex = 1092
        '
        'ud_retract
        '
        Me.ud_retract._automatik = false
        Me.ud_retract._controltag = ""
        Me.ud_retract._increase = -1R
        Me.ud_retract._max = 1000R
        Me.ud_retract._min = 0.1R
        Me.ud_retract._sprachtag = "ud_retract"
        Me.ud_retract._standard = 3R
        Me.ud_retract._textboxgröße = 80
        Me.ud_retract._unit = Calleza.e_unit.length
        Me.ud_retract._use_steps = true
        Me.ud_retract.BackColor = System.Drawing.Color.White
        Me.ud_retract.Location = New System.Drawing.Point(5, 30)
        Me.ud_retract.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_retract.Name = "ud_retract"
        Me.ud_retract.Size = New System.Drawing.Size(285, 21)
        Me.ud_retract.TabIndex = 1093
        '
        'ud_surface_probe_speed
        '
        Me.ud_surface_probe_speed._automatik = false
        Me.ud_surface_probe_speed._controltag = ""
        Me.ud_surface_probe_speed._increase = -1R
        Me.ud_surface_probe_speed._max = 10000R
        Me.ud_surface_probe_speed._min = 1R
        Me.ud_surface_probe_speed._sprachtag = "ud_surface_probe_speed"
        Me.ud_surface_probe_speed._standard = 2R
        Me.ud_surface_probe_speed._textboxgröße = 80
        Me.ud_surface_probe_speed._unit = Calleza.e_unit.feed
        Me.ud_surface_probe_speed._use_steps = true
        Me.ud_surface_probe_speed.BackColor = System.Drawing.Color.White
        Me.ud_surface_probe_speed.Location = New System.Drawing.Point(5, 55)
        Me.ud_surface_probe_speed.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_surface_probe_speed.Name = "ud_surface_probe_speed"
        Me.ud_surface_probe_speed.Size = New System.Drawing.Size(285, 21)
        Me.ud_surface_probe_speed.TabIndex = 1095
        '
        'ct_surface
        '
        Me.ct_surface._controltag = ""
        Me.ct_surface._document = ""
        Me.ct_surface._sprachtag = "dialog_surface_tip"
        Me.ct_surface._has_scrollbar = false
        Me.ct_surface.Location = New System.Drawing.Point(295, 5)
        Me.ct_surface.Name = "ct_surface"
        Me.ct_surface.Size = New System.Drawing.Size(640, 175)
        Me.ct_surface.TabIndex = 1096
        '
        'ud_scan_speed
        '
        Me.ud_scan_speed._automatik = false
        Me.ud_scan_speed._controltag = ""
        Me.ud_scan_speed._increase = -1R
        Me.ud_scan_speed._max = 10000R
        Me.ud_scan_speed._min = 1R
        Me.ud_scan_speed._sprachtag = "ud_scan_speed"
        Me.ud_scan_speed._standard = 0R
        Me.ud_scan_speed._textboxgröße = 80
        Me.ud_scan_speed._unit = Calleza.e_unit.feed
        Me.ud_scan_speed._use_steps = true
        Me.ud_scan_speed.BackColor = System.Drawing.Color.White
        Me.ud_scan_speed.Location = New System.Drawing.Point(5, 80)
        Me.ud_scan_speed.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_scan_speed.Name = "ud_scan_speed"
        Me.ud_scan_speed.Size = New System.Drawing.Size(285, 21)
        Me.ud_scan_speed.TabIndex = 1097
        '
        'dialog_surface
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(939, 184)
        Me.Controls.Add(Me.ud_scan_speed)
        Me.Controls.Add(Me.ct_surface)
        Me.Controls.Add(Me.ud_surface_probe_speed)
        Me.Controls.Add(Me.ud_retract)
        Me.Controls.Add(Me.ud_grid)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "dialog_surface"
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents btn_ok As my_button
    Friend WithEvents btn_cancel As my_button
    Friend WithEvents ud_grid As my_ud
    Friend WithEvents ud_retract As my_ud
    Friend WithEvents ud_surface_probe_speed As my_ud
    Friend WithEvents ct_surface As my_colortext
    Friend WithEvents ud_scan_speed As my_ud
End Class
