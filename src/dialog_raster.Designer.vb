<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_grid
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_grid))
        Me.btn_ok = New Calleza.callezabutton()
        Me.ud_raster_y = New Calleza.updown()
        Me.ud_raster_x = New Calleza.updown()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0.0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(5, 55)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1023
        Me.btn_ok.TabStop = False
        '
        'ud_raster_y
        '
        Me.ud_raster_y.a_automatik = False
        Me.ud_raster_y.a_Liste = False
        Me.ud_raster_y.a_max = 1000.0!
        Me.ud_raster_y.a_min = 0.0!
        Me.ud_raster_y.a_reihenfolgefeld = False
        Me.ud_raster_y.a_standard = 0.0!
        Me.ud_raster_y.a_textboxgröße = 100
        Me.ud_raster_y.a_unit = units.einheit.länge
        Me.ud_raster_y.BackColor = System.Drawing.Color.White
        Me.ud_raster_y.Location = New System.Drawing.Point(5, 30)
        Me.ud_raster_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_raster_y.Name = "ud_raster_y"
        Me.ud_raster_y.Size = New System.Drawing.Size(140, 25)
        Me.ud_raster_y.TabIndex = 1021
        '
        'ud_raster_x
        '
        Me.ud_raster_x.a_automatik = False
        Me.ud_raster_x.a_Liste = False
        Me.ud_raster_x.a_max = 1000.0!
        Me.ud_raster_x.a_min = 0.0!
        Me.ud_raster_x.a_reihenfolgefeld = False
        Me.ud_raster_x.a_standard = 0.0!
        Me.ud_raster_x.a_textboxgröße = 100
        Me.ud_raster_x.a_unit = units.einheit.länge
        Me.ud_raster_x.BackColor = System.Drawing.Color.White
        Me.ud_raster_x.Location = New System.Drawing.Point(5, 5)
        Me.ud_raster_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_raster_x.Name = "ud_raster_x"
        Me.ud_raster_x.Size = New System.Drawing.Size(140, 25)
        Me.ud_raster_x.TabIndex = 1019
        '
        'dialog_raster
        '
        Me.ClientSize = New System.Drawing.Size(149, 90)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.ud_raster_y)
        Me.Controls.Add(Me.ud_raster_x)
        Me.Name = "dialog_raster"
        Me.TopMost = True
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ud_raster_x As updown
    Friend WithEvents ud_raster_y As updown
    Friend WithEvents btn_ok As callezabutton
End Class
