<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_translatorservice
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_translatorservice))
        Me.ct_preview = New Calleza.colortext()
        Me.edt_code = New Calleza.my_textbox()
        Me.lst_sprache2 = New Calleza.updown()
        Me.ct_preview_en = New Calleza.colortext()
        Me.edt_code_en = New Calleza.my_textbox()
        Me.btn_copy = New Calleza.callezabutton()
        Me.btn_ok = New Calleza.callezabutton()
        Me.btn_abbrechen = New Calleza.callezabutton()
        Me.lbl_your_translation = New Calleza.my_Label()
        Me.lbl_vorschau = New Calleza.my_Label()
        Me.lst_translationitems = New Calleza.updown()
        Me.btn_vorschau_zoom = New Calleza.callezabutton()
        Me.btn_vorschau_en_zoom = New Calleza.callezabutton()
        Me.chk_deutsch = New Calleza.my_CheckBox()
        Me.chk_englisch = New Calleza.my_CheckBox()
        CType(Me.btn_copy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_vorschau_zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_vorschau_en_zoom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ct_preview
        '
        Me.ct_preview.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ct_preview.document = ""
        Me.ct_preview.has_scrollbar = True
        Me.ct_preview.Location = New System.Drawing.Point(5, 310)
        Me.ct_preview.Name = "ct_preview"
        Me.ct_preview.Size = New System.Drawing.Size(450, 200)
        Me.ct_preview.TabIndex = 1062
        '
        'edt_code
        '
        Me.edt_code.BackColor = System.Drawing.Color.Honeydew
        Me.edt_code.Location = New System.Drawing.Point(5, 84)
        Me.edt_code.Multiline = True
        Me.edt_code.Name = "edt_code"
        Me.edt_code.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.edt_code.Size = New System.Drawing.Size(450, 200)
        Me.edt_code.TabIndex = 615
        '
        'lst_sprache2
        '
        Me.lst_sprache2.a_automatik = False
        Me.lst_sprache2.a_increase = -1.0!
        Me.lst_sprache2.a_Liste = True
        Me.lst_sprache2.a_max = 3.402823E+38!
        Me.lst_sprache2.a_min = 0!
        Me.lst_sprache2.a_reihenfolgefeld = False
        Me.lst_sprache2.a_standard = 0!
        Me.lst_sprache2.a_textboxgröße = 150
        Me.lst_sprache2.a_unit = Calleza.units.einheit.ohne
        Me.lst_sprache2.BackColor = System.Drawing.Color.White
        Me.lst_sprache2.Location = New System.Drawing.Point(5, 5)
        Me.lst_sprache2.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_sprache2.Name = "lst_sprache2"
        Me.lst_sprache2.Size = New System.Drawing.Size(450, 23)
        Me.lst_sprache2.TabIndex = 1066
        '
        'ct_preview_en
        '
        Me.ct_preview_en.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ct_preview_en.document = ""
        Me.ct_preview_en.has_scrollbar = False
        Me.ct_preview_en.Location = New System.Drawing.Point(460, 310)
        Me.ct_preview_en.Name = "ct_preview_en"
        Me.ct_preview_en.Size = New System.Drawing.Size(450, 200)
        Me.ct_preview_en.TabIndex = 1071
        '
        'edt_code_en
        '
        Me.edt_code_en.BackColor = System.Drawing.Color.WhiteSmoke
        Me.edt_code_en.Location = New System.Drawing.Point(460, 85)
        Me.edt_code_en.Multiline = True
        Me.edt_code_en.Name = "edt_code_en"
        Me.edt_code_en.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.edt_code_en.Size = New System.Drawing.Size(450, 165)
        Me.edt_code_en.TabIndex = 1070
        '
        'btn_copy
        '
        Me.btn_copy.a_resourcefile = "img_arrow"
        Me.btn_copy.a_rotation = -180.0!
        Me.btn_copy.BackgroundImage = CType(resources.GetObject("btn_copy.BackgroundImage"), System.Drawing.Image)
        Me.btn_copy.deaktiviert = False
        Me.btn_copy.Location = New System.Drawing.Point(460, 255)
        Me.btn_copy.Name = "btn_copy"
        Me.btn_copy.Size = New System.Drawing.Size(140, 30)
        Me.btn_copy.TabIndex = 1069
        Me.btn_copy.TabStop = False
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.deaktiviert = False
        Me.btn_ok.Location = New System.Drawing.Point(770, 515)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1068
        Me.btn_ok.TabStop = False
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.a_resourcefile = "img_no"
        Me.btn_abbrechen.a_rotation = 0!
        Me.btn_abbrechen.BackgroundImage = CType(resources.GetObject("btn_abbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btn_abbrechen.deaktiviert = False
        Me.btn_abbrechen.Location = New System.Drawing.Point(625, 515)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(140, 30)
        Me.btn_abbrechen.TabIndex = 1069
        Me.btn_abbrechen.TabStop = False
        '
        'lbl_your_translation
        '
        Me.lbl_your_translation.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_your_translation.Location = New System.Drawing.Point(5, 60)
        Me.lbl_your_translation.Name = "lbl_your_translation"
        Me.lbl_your_translation.Size = New System.Drawing.Size(290, 22)
        Me.lbl_your_translation.TabIndex = 1071
        Me.lbl_your_translation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_vorschau
        '
        Me.lbl_vorschau.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_vorschau.Location = New System.Drawing.Point(5, 285)
        Me.lbl_vorschau.Name = "lbl_vorschau"
        Me.lbl_vorschau.Size = New System.Drawing.Size(290, 22)
        Me.lbl_vorschau.TabIndex = 1072
        Me.lbl_vorschau.Text = "Preview:"
        Me.lbl_vorschau.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lst_translationitems
        '
        Me.lst_translationitems.a_automatik = False
        Me.lst_translationitems.a_increase = -1.0!
        Me.lst_translationitems.a_Liste = True
        Me.lst_translationitems.a_max = 3.402823E+38!
        Me.lst_translationitems.a_min = 0!
        Me.lst_translationitems.a_reihenfolgefeld = False
        Me.lst_translationitems.a_standard = 0!
        Me.lst_translationitems.a_textboxgröße = 150
        Me.lst_translationitems.a_unit = Calleza.units.einheit.ohne
        Me.lst_translationitems.BackColor = System.Drawing.Color.White
        Me.lst_translationitems.Location = New System.Drawing.Point(5, 30)
        Me.lst_translationitems.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_translationitems.Name = "lst_translationitems"
        Me.lst_translationitems.Size = New System.Drawing.Size(450, 23)
        Me.lst_translationitems.TabIndex = 1073
        '
        'btn_vorschau_zoom
        '
        Me.btn_vorschau_zoom.a_resourcefile = "img_suchen"
        Me.btn_vorschau_zoom.a_rotation = 0!
        Me.btn_vorschau_zoom.BackgroundImage = CType(resources.GetObject("btn_vorschau_zoom.BackgroundImage"), System.Drawing.Image)
        Me.btn_vorschau_zoom.deaktiviert = False
        Me.btn_vorschau_zoom.Location = New System.Drawing.Point(405, 465)
        Me.btn_vorschau_zoom.Name = "btn_vorschau_zoom"
        Me.btn_vorschau_zoom.Size = New System.Drawing.Size(46, 46)
        Me.btn_vorschau_zoom.TabIndex = 1076
        Me.btn_vorschau_zoom.TabStop = False
        '
        'btn_vorschau_en_zoom
        '
        Me.btn_vorschau_en_zoom.a_resourcefile = "img_suchen"
        Me.btn_vorschau_en_zoom.a_rotation = 0!
        Me.btn_vorschau_en_zoom.BackgroundImage = CType(resources.GetObject("btn_vorschau_en_zoom.BackgroundImage"), System.Drawing.Image)
        Me.btn_vorschau_en_zoom.deaktiviert = False
        Me.btn_vorschau_en_zoom.Location = New System.Drawing.Point(865, 465)
        Me.btn_vorschau_en_zoom.Name = "btn_vorschau_en_zoom"
        Me.btn_vorschau_en_zoom.Size = New System.Drawing.Size(46, 46)
        Me.btn_vorschau_en_zoom.TabIndex = 1077
        Me.btn_vorschau_en_zoom.TabStop = False
        '
        'chk_deutsch
        '
        Me.chk_deutsch.a_rightalign = False
        Me.chk_deutsch.a_standard = False
        Me.chk_deutsch.AutoSize = True
        Me.chk_deutsch.BackColor = System.Drawing.Color.White
        Me.chk_deutsch.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_deutsch.Location = New System.Drawing.Point(460, 30)
        Me.chk_deutsch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_deutsch.Name = "chk_deutsch"
        Me.chk_deutsch.Size = New System.Drawing.Size(450, 25)
        Me.chk_deutsch.TabIndex = 1078
        '
        'chk_englisch
        '
        Me.chk_englisch.a_rightalign = False
        Me.chk_englisch.a_standard = True
        Me.chk_englisch.AutoSize = True
        Me.chk_englisch.BackColor = System.Drawing.Color.White
        Me.chk_englisch.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_englisch.Location = New System.Drawing.Point(460, 55)
        Me.chk_englisch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_englisch.Name = "chk_englisch"
        Me.chk_englisch.Size = New System.Drawing.Size(450, 25)
        Me.chk_englisch.TabIndex = 1079
        '
        'dialog_translatorservice
        '
        Me.ClientSize = New System.Drawing.Size(915, 549)
        Me.Controls.Add(Me.chk_englisch)
        Me.Controls.Add(Me.chk_deutsch)
        Me.Controls.Add(Me.btn_vorschau_en_zoom)
        Me.Controls.Add(Me.btn_vorschau_zoom)
        Me.Controls.Add(Me.lst_translationitems)
        Me.Controls.Add(Me.btn_copy)
        Me.Controls.Add(Me.ct_preview_en)
        Me.Controls.Add(Me.lbl_vorschau)
        Me.Controls.Add(Me.edt_code_en)
        Me.Controls.Add(Me.lbl_your_translation)
        Me.Controls.Add(Me.ct_preview)
        Me.Controls.Add(Me.edt_code)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.lst_sprache2)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_translatorservice"
        Me.Text = "Translator"
        CType(Me.btn_copy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_vorschau_zoom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_vorschau_en_zoom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents edt_code As my_textbox
    Friend WithEvents btn_ok As callezabutton
    Friend WithEvents ct_preview As colortext
    Friend WithEvents btn_copy As callezabutton
    Friend WithEvents ct_preview_en As colortext
    Friend WithEvents edt_code_en As my_textbox
    Friend WithEvents lst_sprache2 As updown
    Friend WithEvents btn_abbrechen As callezabutton
    Friend WithEvents lbl_your_translation As my_Label
    Friend WithEvents lbl_vorschau As my_Label
    Friend WithEvents lst_translationitems As updown
    Friend WithEvents btn_vorschau_zoom As callezabutton
    Friend WithEvents btn_vorschau_en_zoom As callezabutton
    Friend WithEvents chk_deutsch As my_CheckBox
    Friend WithEvents chk_englisch As my_CheckBox
End Class
