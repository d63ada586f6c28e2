<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_properties
    Inherits my_dialog

    'Dialog overrides dispose to clean up the component list.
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

    'Erforderlich für den Windows Form-Designer
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_properties))
        Me.ud_tiefe = New Calleza.updown()
        Me.btn_räumen = New Calleza.callezabutton()
        Me.btn_eckenfreifräsen = New Calleza.callezabutton()
        Me.btn_anbinden = New Calleza.callezabutton()
        Me.edt_name = New System.Windows.Forms.TextBox()
        Me.ud_räumwinkel = New Calleza.updown()
        Me.ud_anbindungslänge = New Calleza.updown()
        Me.ud_anbindungshöhe = New Calleza.updown()
        Me.ud_reihenfolge = New Calleza.updown()
        Me.ud_bearbeitungszugabe = New Calleza.updown()
        Me.ud_starttiefe = New Calleza.updown()
        Me.btn_anfahrpunkt = New Calleza.callezabutton()
        Me.btn_startpunkt = New Calleza.callezabutton()
        Me.btn_insel = New Calleza.callezabutton()
        CType(Me.btn_räumen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_eckenfreifräsen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_anbinden, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_anfahrpunkt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_startpunkt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_insel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ud_tiefe
        '
        Me.ud_tiefe.a_automatik = True
        Me.ud_tiefe.a_increase = -1!
        Me.ud_tiefe.a_Liste = False
        Me.ud_tiefe.a_max = 3.402823E+38!
        Me.ud_tiefe.a_min = 0!
        Me.ud_tiefe.a_reihenfolgefeld = False
        Me.ud_tiefe.a_standard = 0!
        Me.ud_tiefe.a_textboxgröße = 80
        Me.ud_tiefe.a_unit = Calleza.units.einheit.länge
        Me.ud_tiefe.BackColor = System.Drawing.Color.White
        Me.ud_tiefe.Location = New System.Drawing.Point(5, 30)
        Me.ud_tiefe.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_tiefe.Name = "ud_tiefe"
        Me.ud_tiefe.Size = New System.Drawing.Size(251, 25)
        Me.ud_tiefe.TabIndex = 20
        '
        'btn_räumen
        '
        Me.btn_räumen.a_resourcefile = "img_tasche"
        Me.btn_räumen.a_rotation = 0!
        Me.btn_räumen.BackgroundImage = CType(resources.GetObject("btn_räumen.BackgroundImage"), System.Drawing.Image)
        Me.btn_räumen.Location = New System.Drawing.Point(90, 270)
        Me.btn_räumen.Name = "btn_räumen"
        Me.btn_räumen.Size = New System.Drawing.Size(80, 60)
        Me.btn_räumen.TabIndex = 1018
        Me.btn_räumen.TabStop = False
        '
        'btn_eckenfreifräsen
        '
        Me.btn_eckenfreifräsen.a_resourcefile = "img_eckenfreifräsen"
        Me.btn_eckenfreifräsen.a_rotation = 0!
        Me.btn_eckenfreifräsen.BackgroundImage = CType(resources.GetObject("btn_eckenfreifräsen.BackgroundImage"), System.Drawing.Image)
        Me.btn_eckenfreifräsen.Location = New System.Drawing.Point(5, 270)
        Me.btn_eckenfreifräsen.Name = "btn_eckenfreifräsen"
        Me.btn_eckenfreifräsen.Size = New System.Drawing.Size(80, 60)
        Me.btn_eckenfreifräsen.TabIndex = 1017
        Me.btn_eckenfreifräsen.TabStop = False
        '
        'btn_anbinden
        '
        Me.btn_anbinden.a_resourcefile = "img_anbinden"
        Me.btn_anbinden.a_rotation = 0!
        Me.btn_anbinden.BackgroundImage = CType(resources.GetObject("btn_anbinden.BackgroundImage"), System.Drawing.Image)
        Me.btn_anbinden.Location = New System.Drawing.Point(5, 205)
        Me.btn_anbinden.Name = "btn_anbinden"
        Me.btn_anbinden.Size = New System.Drawing.Size(80, 60)
        Me.btn_anbinden.TabIndex = 1016
        Me.btn_anbinden.TabStop = False
        '
        'edt_name
        '
        Me.edt_name.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_name.Location = New System.Drawing.Point(5, 5)
        Me.edt_name.Name = "edt_name"
        Me.edt_name.Size = New System.Drawing.Size(251, 21)
        Me.edt_name.TabIndex = 10
        '
        'ud_räumwinkel
        '
        Me.ud_räumwinkel.a_automatik = True
        Me.ud_räumwinkel.a_increase = -1!
        Me.ud_räumwinkel.a_Liste = False
        Me.ud_räumwinkel.a_max = 3.402823E+38!
        Me.ud_räumwinkel.a_min = 0!
        Me.ud_räumwinkel.a_reihenfolgefeld = False
        Me.ud_räumwinkel.a_standard = 0!
        Me.ud_räumwinkel.a_textboxgröße = 80
        Me.ud_räumwinkel.a_unit = Calleza.units.einheit.grad
        Me.ud_räumwinkel.BackColor = System.Drawing.Color.White
        Me.ud_räumwinkel.Location = New System.Drawing.Point(5, 180)
        Me.ud_räumwinkel.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_räumwinkel.Name = "ud_räumwinkel"
        Me.ud_räumwinkel.Size = New System.Drawing.Size(251, 25)
        Me.ud_räumwinkel.TabIndex = 1030
        '
        'ud_anbindungslänge
        '
        Me.ud_anbindungslänge.a_automatik = False
        Me.ud_anbindungslänge.a_increase = -1!
        Me.ud_anbindungslänge.a_Liste = False
        Me.ud_anbindungslänge.a_max = 3.402823E+38!
        Me.ud_anbindungslänge.a_min = 0!
        Me.ud_anbindungslänge.a_reihenfolgefeld = False
        Me.ud_anbindungslänge.a_standard = 0!
        Me.ud_anbindungslänge.a_textboxgröße = 80
        Me.ud_anbindungslänge.a_unit = Calleza.units.einheit.länge
        Me.ud_anbindungslänge.BackColor = System.Drawing.Color.White
        Me.ud_anbindungslänge.Location = New System.Drawing.Point(5, 130)
        Me.ud_anbindungslänge.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_anbindungslänge.Name = "ud_anbindungslänge"
        Me.ud_anbindungslänge.Size = New System.Drawing.Size(251, 25)
        Me.ud_anbindungslänge.TabIndex = 80
        '
        'ud_anbindungshöhe
        '
        Me.ud_anbindungshöhe.a_automatik = True
        Me.ud_anbindungshöhe.a_increase = -1!
        Me.ud_anbindungshöhe.a_Liste = False
        Me.ud_anbindungshöhe.a_max = 3.402823E+38!
        Me.ud_anbindungshöhe.a_min = 0!
        Me.ud_anbindungshöhe.a_reihenfolgefeld = False
        Me.ud_anbindungshöhe.a_standard = 0!
        Me.ud_anbindungshöhe.a_textboxgröße = 80
        Me.ud_anbindungshöhe.a_unit = Calleza.units.einheit.länge
        Me.ud_anbindungshöhe.BackColor = System.Drawing.Color.White
        Me.ud_anbindungshöhe.Location = New System.Drawing.Point(5, 155)
        Me.ud_anbindungshöhe.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_anbindungshöhe.Name = "ud_anbindungshöhe"
        Me.ud_anbindungshöhe.Size = New System.Drawing.Size(251, 25)
        Me.ud_anbindungshöhe.TabIndex = 90
        '
        'ud_reihenfolge
        '
        Me.ud_reihenfolge.a_automatik = True
        Me.ud_reihenfolge.a_increase = -1!
        Me.ud_reihenfolge.a_Liste = False
        Me.ud_reihenfolge.a_max = 3.402823E+38!
        Me.ud_reihenfolge.a_min = -99999.0!
        Me.ud_reihenfolge.a_reihenfolgefeld = True
        Me.ud_reihenfolge.a_standard = 0!
        Me.ud_reihenfolge.a_textboxgröße = 80
        Me.ud_reihenfolge.a_unit = Calleza.units.einheit.ohne
        Me.ud_reihenfolge.BackColor = System.Drawing.Color.White
        Me.ud_reihenfolge.Location = New System.Drawing.Point(5, 105)
        Me.ud_reihenfolge.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_reihenfolge.Name = "ud_reihenfolge"
        Me.ud_reihenfolge.Size = New System.Drawing.Size(251, 25)
        Me.ud_reihenfolge.TabIndex = 70
        '
        'ud_bearbeitungszugabe
        '
        Me.ud_bearbeitungszugabe.a_automatik = False
        Me.ud_bearbeitungszugabe.a_increase = -1!
        Me.ud_bearbeitungszugabe.a_Liste = False
        Me.ud_bearbeitungszugabe.a_max = 1000!
        Me.ud_bearbeitungszugabe.a_min = -1000!
        Me.ud_bearbeitungszugabe.a_reihenfolgefeld = False
        Me.ud_bearbeitungszugabe.a_standard = 0!
        Me.ud_bearbeitungszugabe.a_textboxgröße = 80
        Me.ud_bearbeitungszugabe.a_unit = Calleza.units.einheit.länge
        Me.ud_bearbeitungszugabe.BackColor = System.Drawing.Color.White
        Me.ud_bearbeitungszugabe.Location = New System.Drawing.Point(5, 80)
        Me.ud_bearbeitungszugabe.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_bearbeitungszugabe.Name = "ud_bearbeitungszugabe"
        Me.ud_bearbeitungszugabe.Size = New System.Drawing.Size(251, 25)
        Me.ud_bearbeitungszugabe.TabIndex = 60
        '
        'ud_starttiefe
        '
        Me.ud_starttiefe.a_automatik = False
        Me.ud_starttiefe.a_increase = -1!
        Me.ud_starttiefe.a_Liste = False
        Me.ud_starttiefe.a_max = 3.402823E+38!
        Me.ud_starttiefe.a_min = 0!
        Me.ud_starttiefe.a_reihenfolgefeld = False
        Me.ud_starttiefe.a_standard = 0!
        Me.ud_starttiefe.a_textboxgröße = 80
        Me.ud_starttiefe.a_unit = Calleza.units.einheit.länge
        Me.ud_starttiefe.BackColor = System.Drawing.Color.White
        Me.ud_starttiefe.Location = New System.Drawing.Point(5, 55)
        Me.ud_starttiefe.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_starttiefe.Name = "ud_starttiefe"
        Me.ud_starttiefe.Size = New System.Drawing.Size(251, 25)
        Me.ud_starttiefe.TabIndex = 50
        '
        'btn_anfahrpunkt
        '
        Me.btn_anfahrpunkt.a_resourcefile = "img_anfahrpunkt"
        Me.btn_anfahrpunkt.a_rotation = 0!
        Me.btn_anfahrpunkt.BackgroundImage = CType(resources.GetObject("btn_anfahrpunkt.BackgroundImage"), System.Drawing.Image)
        Me.btn_anfahrpunkt.Location = New System.Drawing.Point(175, 205)
        Me.btn_anfahrpunkt.Name = "btn_anfahrpunkt"
        Me.btn_anfahrpunkt.Size = New System.Drawing.Size(80, 60)
        Me.btn_anfahrpunkt.TabIndex = 1029
        Me.btn_anfahrpunkt.TabStop = False
        '
        'btn_startpunkt
        '
        Me.btn_startpunkt.a_resourcefile = "img_startpunkt"
        Me.btn_startpunkt.a_rotation = 0!
        Me.btn_startpunkt.BackgroundImage = CType(resources.GetObject("btn_startpunkt.BackgroundImage"), System.Drawing.Image)
        Me.btn_startpunkt.Location = New System.Drawing.Point(90, 205)
        Me.btn_startpunkt.Name = "btn_startpunkt"
        Me.btn_startpunkt.Size = New System.Drawing.Size(80, 60)
        Me.btn_startpunkt.TabIndex = 1028
        Me.btn_startpunkt.TabStop = False
        '
        'btn_insel
        '
        Me.btn_insel.a_resourcefile = "img_insel"
        Me.btn_insel.a_rotation = 0!
        Me.btn_insel.BackgroundImage = CType(resources.GetObject("btn_insel.BackgroundImage"), System.Drawing.Image)
        Me.btn_insel.Location = New System.Drawing.Point(175, 270)
        Me.btn_insel.Name = "btn_insel"
        Me.btn_insel.Size = New System.Drawing.Size(80, 60)
        Me.btn_insel.TabIndex = 1027
        Me.btn_insel.TabStop = False
        '
        'dialog_eigenschaften
        '
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(261, 336)
        Me.Controls.Add(Me.ud_tiefe)
        Me.Controls.Add(Me.btn_räumen)
        Me.Controls.Add(Me.edt_name)
        Me.Controls.Add(Me.ud_räumwinkel)
        Me.Controls.Add(Me.btn_insel)
        Me.Controls.Add(Me.btn_eckenfreifräsen)
        Me.Controls.Add(Me.btn_startpunkt)
        Me.Controls.Add(Me.ud_anbindungslänge)
        Me.Controls.Add(Me.btn_anfahrpunkt)
        Me.Controls.Add(Me.btn_anbinden)
        Me.Controls.Add(Me.ud_starttiefe)
        Me.Controls.Add(Me.ud_anbindungshöhe)
        Me.Controls.Add(Me.ud_bearbeitungszugabe)
        Me.Controls.Add(Me.ud_reihenfolge)
        Me.Name = "dialog_eigenschaften"
        Me.Text = "Objekteigenschaften"
        CType(Me.btn_räumen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_eckenfreifräsen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_anbinden, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_anfahrpunkt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_startpunkt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_insel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents edt_name As System.Windows.Forms.TextBox
    Friend WithEvents btn_anbinden As Calleza.callezabutton
    Friend WithEvents btn_räumen As Calleza.callezabutton
    Friend WithEvents btn_eckenfreifräsen As Calleza.callezabutton
    Friend WithEvents btn_insel As Calleza.callezabutton
    Friend WithEvents btn_anfahrpunkt As Calleza.callezabutton
    Friend WithEvents btn_startpunkt As Calleza.callezabutton
    Friend WithEvents ud_tiefe As Calleza.updown
    Friend WithEvents ud_anbindungslänge As Calleza.updown
    Friend WithEvents ud_anbindungshöhe As Calleza.updown
    Friend WithEvents ud_reihenfolge As Calleza.updown
    Friend WithEvents ud_bearbeitungszugabe As Calleza.updown
    Friend WithEvents ud_starttiefe As Calleza.updown
    Friend WithEvents ud_räumwinkel As Calleza.updown
End Class
