<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_workarea
    Inherits my_dialog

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_workarea))
        Me.btn_ok = New Calleza.callezabutton()
        Me.ud_material_y = New Calleza.updown()
        Me.ud_material_x = New Calleza.updown()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(5, 55)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1028
        Me.btn_ok.TabStop = False
        '
        'ud_material_y
        '
        Me.ud_material_y.a_automatik = False
        Me.ud_material_y.a_Liste = False
        Me.ud_material_y.a_max = 3.402823E+38!
        Me.ud_material_y.a_min = 0!
        Me.ud_material_y.a_reihenfolgefeld = False
        Me.ud_material_y.a_standard = 0!
        Me.ud_material_y.a_textboxgröße = 80
        Me.ud_material_y.a_unit = Calleza.units.einheit.länge
        Me.ud_material_y.BackColor = System.Drawing.Color.White
        Me.ud_material_y.Location = New System.Drawing.Point(5, 30)
        Me.ud_material_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_material_y.Name = "ud_material_y"
        Me.ud_material_y.Size = New System.Drawing.Size(141, 25)
        Me.ud_material_y.TabIndex = 1026
        '
        'ud_material_x
        '
        Me.ud_material_x.a_automatik = False
        Me.ud_material_x.a_Liste = False
        Me.ud_material_x.a_max = 3.402823E+38!
        Me.ud_material_x.a_min = 0!
        Me.ud_material_x.a_reihenfolgefeld = False
        Me.ud_material_x.a_standard = 0!
        Me.ud_material_x.a_textboxgröße = 80
        Me.ud_material_x.a_unit = Calleza.units.einheit.länge
        Me.ud_material_x.BackColor = System.Drawing.Color.White
        Me.ud_material_x.Location = New System.Drawing.Point(5, 5)
        Me.ud_material_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_material_x.Name = "ud_material_x"
        Me.ud_material_x.Size = New System.Drawing.Size(141, 25)
        Me.ud_material_x.TabIndex = 1024
        '
        'dialog_rohmaterial
        '
        Me.ClientSize = New System.Drawing.Size(149, 90)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.ud_material_y)
        Me.Controls.Add(Me.ud_material_x)
        Me.Name = "dialog_rohmaterial"
        Me.TopMost = True
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ok As Calleza.callezabutton
    Friend WithEvents ud_material_y As Calleza.updown
    Friend WithEvents ud_material_x As Calleza.updown
End Class
