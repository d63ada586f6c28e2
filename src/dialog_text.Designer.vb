<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_text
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
        Me.edt_text = New Calleza.my_textbox()
        Me.ud_text_height = New Calleza.my_ud()
        Me.lst_font = New Calleza.my_dropdown()
        Me.chk_style_engraving = New Calleza.my_checkbox()
        Me.chk_style_inside = New Calleza.my_checkbox()
        Me.chk_style_outside = New Calleza.my_checkbox()
        Me.chk_style_pocket = New Calleza.my_checkbox()
        Me.chk_style_carve = New Calleza.my_checkbox()
        Me.btn_ok = New Calleza.my_button()
        Me.SuspendLayout()
        '
        'edt_text
        '
        Me.edt_text.Multiline = True
        Me.edt_text.Location = New System.Drawing.Point(5, 5)
        Me.edt_text.Name = "edt_text"
        Me.edt_text.Size = New System.Drawing.Size(240, 60)
        '
        'ud_text_height
        '
        Me.ud_text_height._controltag = "height"
        Me.ud_text_height._max = 10000.0R
        Me.ud_text_height._min = 0.1R
        Me.ud_text_height._sprachtag = "ud_text_height"
        Me.ud_text_height._standard = 10.0R
        Me.ud_text_height._textboxgröße = 100
        Me.ud_text_height._unit = units.einheit.length
        Me.ud_text_height.BackColor = System.Drawing.Color.White
        Me.ud_text_height.Location = New System.Drawing.Point(5, 70)
        Me.ud_text_height.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_text_height.Name = "ud_text_height"
        Me.ud_text_height.Size = New System.Drawing.Size(240, 25)
        '
        'lst_font
        '
        Me.lst_font._controltag = "font"
        Me.lst_font._sprachtag = "lst_font"
        Me.lst_font._textboxsize = 140
        Me.lst_font._typ = my_dropdown.e_dropdown.regular
        Me.lst_font.BackColor = System.Drawing.Color.White
        Me.lst_font.Location = New System.Drawing.Point(5, 100)
        Me.lst_font.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_font.Name = "lst_font"
        Me.lst_font.Size = New System.Drawing.Size(240, 21)
        '
        'chk_style_engraving
        '
        Me.chk_style_engraving._controltag = "gravur"
        Me.chk_style_engraving._sprachtag = "chk_style_engraving"
        Me.chk_style_engraving.Location = New System.Drawing.Point(5, 125)
        Me.chk_style_engraving.Name = "chk_style_engraving"
        Me.chk_style_engraving.Size = New System.Drawing.Size(240, 20)
        '
        'chk_style_inside
        '
        Me.chk_style_inside._controltag = "innen"
        Me.chk_style_inside._sprachtag = "chk_style_inside"
        Me.chk_style_inside.Location = New System.Drawing.Point(5, 145)
        Me.chk_style_inside.Name = "chk_style_inside"
        Me.chk_style_inside.Size = New System.Drawing.Size(240, 20)
        '
        'chk_style_outside
        '
        Me.chk_style_outside._controltag = "aussen"
        Me.chk_style_outside._sprachtag = "chk_style_outside"
        Me.chk_style_outside.Location = New System.Drawing.Point(5, 165)
        Me.chk_style_outside.Name = "chk_style_outside"
        Me.chk_style_outside.Size = New System.Drawing.Size(240, 20)
        '
        'chk_style_pocket
        '
        Me.chk_style_pocket._controltag = "ausschnitt"
        Me.chk_style_pocket._sprachtag = "chk_style_pocket"
        Me.chk_style_pocket.Location = New System.Drawing.Point(5, 185)
        Me.chk_style_pocket.Name = "chk_style_pocket"
        Me.chk_style_pocket.Size = New System.Drawing.Size(240, 20)
        '
        'chk_style_carve
        '
        Me.chk_style_carve._controltag = "vcarve"
        Me.chk_style_carve._sprachtag = "chk_style_carve"
        Me.chk_style_carve.Location = New System.Drawing.Point(5, 205)
        Me.chk_style_carve.Name = "chk_style_carve"
        Me.chk_style_carve.Size = New System.Drawing.Size(240, 20)
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._resourcefile = "img_yes"
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok.Location = New System.Drawing.Point(5, 230)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        '
        'dialog_text
        '
        Me.ClientSize = New System.Drawing.Size(250, 265)
        Me.Controls.Add(Me.edt_text)
        Me.Controls.Add(Me.ud_text_height)
        Me.Controls.Add(Me.lst_font)
        Me.Controls.Add(Me.chk_style_engraving)
        Me.Controls.Add(Me.chk_style_inside)
        Me.Controls.Add(Me.chk_style_outside)
        Me.Controls.Add(Me.chk_style_pocket)
        Me.Controls.Add(Me.chk_style_carve)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_text"
        Me._sprachtag = "dialog_text"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents edt_text As Calleza.my_textbox
    Friend WithEvents ud_text_height As Calleza.my_ud
    Friend WithEvents lst_font As Calleza.my_dropdown
    Friend WithEvents chk_style_engraving As Calleza.my_checkbox
    Friend WithEvents chk_style_inside As Calleza.my_checkbox
    Friend WithEvents chk_style_outside As Calleza.my_checkbox
    Friend WithEvents chk_style_pocket As Calleza.my_checkbox
    Friend WithEvents chk_style_carve As Calleza.my_checkbox
    Friend WithEvents btn_ok As Calleza.my_button
End Class
