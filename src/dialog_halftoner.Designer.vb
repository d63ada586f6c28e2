<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_halftoner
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lst_ht_mode = New Calleza.my_dropdown()
        Me.ud_ht_width = New Calleza.my_ud()
        Me.ud_ht_length = New Calleza.my_ud()
        Me.ud_ht_raster = New Calleza.my_ud()
        Me.ud_ht_maxdurchmesser = New Calleza.my_ud()
        Me.ud_ht_mindurchmesser = New Calleza.my_ud()
        Me.ud_ht_positionsstreuung = New Calleza.my_ud()
        Me.ud_ht_radiusstreuung = New Calleza.my_ud()
        Me.ud_ht_zeilenüberspringen = New Calleza.my_ud()
        Me.ud_ht_frequenz = New Calleza.my_ud()
        Me.ud_ht_amplitude = New Calleza.my_ud()
        Me.ud_ht_winkel = New Calleza.my_ud()
        Me.SuspendLayout()
        '
        'lst_ht_mode
        '
        Me.lst_ht_mode._controltag = "mode"
        Me.lst_ht_mode._sprachtag = "lst_ht_mode"
        Me.lst_ht_mode._textboxsize = 140
        Me.lst_ht_mode._typ = my_dropdown.e_dropdown.regular
        Me.lst_ht_mode.BackColor = System.Drawing.Color.White
        Me.lst_ht_mode.Location = New System.Drawing.Point(5, 5)
        Me.lst_ht_mode.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_ht_mode.Name = "lst_ht_mode"
        Me.lst_ht_mode.Size = New System.Drawing.Size(240, 21)
        '
        'ud_ht_width
        '
        Me.ud_ht_width._controltag = "width"
        Me.ud_ht_width._max = 10000.0R
        Me.ud_ht_width._min = 1.0R
        Me.ud_ht_width._sprachtag = "ud_ht_width"
        Me.ud_ht_width._standard = 100.0R
        Me.ud_ht_width._textboxgröße = 100
        Me.ud_ht_width._unit = units.einheit.length
        Me.ud_ht_width.BackColor = System.Drawing.Color.White
        Me.ud_ht_width.Location = New System.Drawing.Point(5, 30)
        Me.ud_ht_width.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_width.Name = "ud_ht_width"
        Me.ud_ht_width.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_length
        '
        Me.ud_ht_length._controltag = "length"
        Me.ud_ht_length._max = 10000.0R
        Me.ud_ht_length._min = 1.0R
        Me.ud_ht_length._sprachtag = "ud_ht_length"
        Me.ud_ht_length._standard = 100.0R
        Me.ud_ht_length._textboxgröße = 100
        Me.ud_ht_length._unit = units.einheit.length
        Me.ud_ht_length.BackColor = System.Drawing.Color.White
        Me.ud_ht_length.Location = New System.Drawing.Point(5, 55)
        Me.ud_ht_length.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_length.Name = "ud_ht_length"
        Me.ud_ht_length.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_raster
        '
        Me.ud_ht_raster._controltag = "raster"
        Me.ud_ht_raster._max = 100.0R
        Me.ud_ht_raster._min = 0.1R
        Me.ud_ht_raster._sprachtag = "ud_ht_raster"
        Me.ud_ht_raster._standard = 2.0R
        Me.ud_ht_raster._textboxgröße = 100
        Me.ud_ht_raster._unit = units.einheit.length
        Me.ud_ht_raster.BackColor = System.Drawing.Color.White
        Me.ud_ht_raster.Location = New System.Drawing.Point(5, 80)
        Me.ud_ht_raster.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_raster.Name = "ud_ht_raster"
        Me.ud_ht_raster.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_maxdurchmesser
        '
        Me.ud_ht_maxdurchmesser._controltag = "params"
        Me.ud_ht_maxdurchmesser._max = 200.0R
        Me.ud_ht_maxdurchmesser._min = 0.0R
        Me.ud_ht_maxdurchmesser._sprachtag = "ud_ht_maxdurchmesser"
        Me.ud_ht_maxdurchmesser._standard = 100.0R
        Me.ud_ht_maxdurchmesser._textboxgröße = 100
        Me.ud_ht_maxdurchmesser._unit = units.einheit.prozent
        Me.ud_ht_maxdurchmesser.BackColor = System.Drawing.Color.White
        Me.ud_ht_maxdurchmesser.Location = New System.Drawing.Point(5, 105)
        Me.ud_ht_maxdurchmesser.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_maxdurchmesser.Name = "ud_ht_maxdurchmesser"
        Me.ud_ht_maxdurchmesser.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_mindurchmesser
        '
        Me.ud_ht_mindurchmesser._controltag = "params"
        Me.ud_ht_mindurchmesser._max = 200.0R
        Me.ud_ht_mindurchmesser._min = 0.0R
        Me.ud_ht_mindurchmesser._sprachtag = "ud_ht_mindurchmesser"
        Me.ud_ht_mindurchmesser._standard = 0.0R
        Me.ud_ht_mindurchmesser._textboxgröße = 100
        Me.ud_ht_mindurchmesser._unit = units.einheit.prozent
        Me.ud_ht_mindurchmesser.BackColor = System.Drawing.Color.White
        Me.ud_ht_mindurchmesser.Location = New System.Drawing.Point(5, 130)
        Me.ud_ht_mindurchmesser.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_mindurchmesser.Name = "ud_ht_mindurchmesser"
        Me.ud_ht_mindurchmesser.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_positionsstreuung
        '
        Me.ud_ht_positionsstreuung._controltag = "params"
        Me.ud_ht_positionsstreuung._max = 100.0R
        Me.ud_ht_positionsstreuung._min = 0.0R
        Me.ud_ht_positionsstreuung._sprachtag = "ud_ht_positionsstreuung"
        Me.ud_ht_positionsstreuung._standard = 0.0R
        Me.ud_ht_positionsstreuung._textboxgröße = 100
        Me.ud_ht_positionsstreuung._unit = units.einheit.prozent
        Me.ud_ht_positionsstreuung.BackColor = System.Drawing.Color.White
        Me.ud_ht_positionsstreuung.Location = New System.Drawing.Point(5, 155)
        Me.ud_ht_positionsstreuung.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_positionsstreuung.Name = "ud_ht_positionsstreuung"
        Me.ud_ht_positionsstreuung.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_radiusstreuung
        '
        Me.ud_ht_radiusstreuung._controltag = "params"
        Me.ud_ht_radiusstreuung._max = 100.0R
        Me.ud_ht_radiusstreuung._min = 0.0R
        Me.ud_ht_radiusstreuung._sprachtag = "ud_ht_radiusstreuung"
        Me.ud_ht_radiusstreuung._standard = 0.0R
        Me.ud_ht_radiusstreuung._textboxgröße = 100
        Me.ud_ht_radiusstreuung._unit = units.einheit.prozent
        Me.ud_ht_radiusstreuung.BackColor = System.Drawing.Color.White
        Me.ud_ht_radiusstreuung.Location = New System.Drawing.Point(5, 180)
        Me.ud_ht_radiusstreuung.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_radiusstreuung.Name = "ud_ht_radiusstreuung"
        Me.ud_ht_radiusstreuung.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_zeilenüberspringen
        '
        Me.ud_ht_zeilenüberspringen._controltag = "params"
        Me.ud_ht_zeilenüberspringen._max = 100.0R
        Me.ud_ht_zeilenüberspringen._min = 1.0R
        Me.ud_ht_zeilenüberspringen._sprachtag = "ud_ht_zeilenüberspringen"
        Me.ud_ht_zeilenüberspringen._standard = 1.0R
        Me.ud_ht_zeilenüberspringen._textboxgröße = 100
        Me.ud_ht_zeilenüberspringen._unit = units.einheit.int
        Me.ud_ht_zeilenüberspringen.BackColor = System.Drawing.Color.White
        Me.ud_ht_zeilenüberspringen.Location = New System.Drawing.Point(5, 205)
        Me.ud_ht_zeilenüberspringen.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_zeilenüberspringen.Name = "ud_ht_zeilenüberspringen"
        Me.ud_ht_zeilenüberspringen.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_frequenz
        '
        Me.ud_ht_frequenz._controltag = "params"
        Me.ud_ht_frequenz._max = 1000.0R
        Me.ud_ht_frequenz._min = 1.0R
        Me.ud_ht_frequenz._sprachtag = "ud_ht_frequenz"
        Me.ud_ht_frequenz._standard = 100.0R
        Me.ud_ht_frequenz._textboxgröße = 100
        Me.ud_ht_frequenz._unit = units.einheit.prozent
        Me.ud_ht_frequenz.BackColor = System.Drawing.Color.White
        Me.ud_ht_frequenz.Location = New System.Drawing.Point(5, 230)
        Me.ud_ht_frequenz.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_frequenz.Name = "ud_ht_frequenz"
        Me.ud_ht_frequenz.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_amplitude
        '
        Me.ud_ht_amplitude._controltag = "params"
        Me.ud_ht_amplitude._max = 200.0R
        Me.ud_ht_amplitude._min = 0.0R
        Me.ud_ht_amplitude._sprachtag = "ud_ht_amplitude"
        Me.ud_ht_amplitude._standard = 100.0R
        Me.ud_ht_amplitude._textboxgröße = 100
        Me.ud_ht_amplitude._unit = units.einheit.prozent
        Me.ud_ht_amplitude.BackColor = System.Drawing.Color.White
        Me.ud_ht_amplitude.Location = New System.Drawing.Point(5, 255)
        Me.ud_ht_amplitude.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_amplitude.Name = "ud_ht_amplitude"
        Me.ud_ht_amplitude.Size = New System.Drawing.Size(240, 25)
        '
        'ud_ht_winkel
        '
        Me.ud_ht_winkel._controltag = "params"
        Me.ud_ht_winkel._max = 360.0R
        Me.ud_ht_winkel._min = -360.0R
        Me.ud_ht_winkel._sprachtag = "ud_ht_winkel"
        Me.ud_ht_winkel._standard = 0.0R
        Me.ud_ht_winkel._textboxgröße = 100
        Me.ud_ht_winkel._unit = units.einheit.grad
        Me.ud_ht_winkel.BackColor = System.Drawing.Color.White
        Me.ud_ht_winkel.Location = New System.Drawing.Point(5, 280)
        Me.ud_ht_winkel.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_ht_winkel.Name = "ud_ht_winkel"
        Me.ud_ht_winkel.Size = New System.Drawing.Size(240, 25)
        '
        'dialog_halftoner
        '
        Me.ClientSize = New System.Drawing.Size(250, 310)
        Me.Controls.Add(Me.lst_ht_mode)
        Me.Controls.Add(Me.ud_ht_width)
        Me.Controls.Add(Me.ud_ht_length)
        Me.Controls.Add(Me.ud_ht_raster)
        Me.Controls.Add(Me.ud_ht_maxdurchmesser)
        Me.Controls.Add(Me.ud_ht_mindurchmesser)
        Me.Controls.Add(Me.ud_ht_positionsstreuung)
        Me.Controls.Add(Me.ud_ht_radiusstreuung)
        Me.Controls.Add(Me.ud_ht_zeilenüberspringen)
        Me.Controls.Add(Me.ud_ht_frequenz)
        Me.Controls.Add(Me.ud_ht_amplitude)
        Me.Controls.Add(Me.ud_ht_winkel)
        Me.Name = "dialog_halftoner"
        Me._sprachtag = "dialog_halftoner"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst_ht_mode As Calleza.my_dropdown
    Friend WithEvents ud_ht_width As Calleza.my_ud
    Friend WithEvents ud_ht_length As Calleza.my_ud
    Friend WithEvents ud_ht_raster As Calleza.my_ud
    Friend WithEvents ud_ht_maxdurchmesser As Calleza.my_ud
    Friend WithEvents ud_ht_mindurchmesser As Calleza.my_ud
    Friend WithEvents ud_ht_positionsstreuung As Calleza.my_ud
    Friend WithEvents ud_ht_radiusstreuung As Calleza.my_ud
    Friend WithEvents ud_ht_zeilenüberspringen As Calleza.my_ud
    Friend WithEvents ud_ht_frequenz As Calleza.my_ud
    Friend WithEvents ud_ht_amplitude As Calleza.my_ud
    Friend WithEvents ud_ht_winkel As Calleza.my_ud
End Class
