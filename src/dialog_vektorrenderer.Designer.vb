<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_vektorrenderer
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
        Me.ud_linienfarbe = New Calleza.my_ud()
        Me.ud_fuellfarbe = New Calleza.my_ud()
        Me.ud_linienbreite = New Calleza.my_ud()
        Me.edt_rendertext = New Calleza.my_textbox()
        Me.btn_apply = New Calleza.my_button()
        Me.SuspendLayout()
        '
        'ud_linienfarbe
        '
        Me.ud_linienfarbe._controltag = "render"
        Me.ud_linienfarbe._max = 16777215.0R
        Me.ud_linienfarbe._min = -1.0R
        Me.ud_linienfarbe._sprachtag = "ud_linienfarbe"
        Me.ud_linienfarbe._standard = -1.0R
        Me.ud_linienfarbe._textboxgröße = 100
        Me.ud_linienfarbe._unit = units.einheit.int
        Me.ud_linienfarbe.BackColor = System.Drawing.Color.White
        Me.ud_linienfarbe.Location = New System.Drawing.Point(5, 5)
        Me.ud_linienfarbe.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_linienfarbe.Name = "ud_linienfarbe"
        Me.ud_linienfarbe.Size = New System.Drawing.Size(240, 25)
        '
        'ud_fuellfarbe
        '
        Me.ud_fuellfarbe._controltag = "render"
        Me.ud_fuellfarbe._max = 16777215.0R
        Me.ud_fuellfarbe._min = -1.0R
        Me.ud_fuellfarbe._sprachtag = "ud_fuellfarbe"
        Me.ud_fuellfarbe._standard = -1.0R
        Me.ud_fuellfarbe._textboxgröße = 100
        Me.ud_fuellfarbe._unit = units.einheit.int
        Me.ud_fuellfarbe.BackColor = System.Drawing.Color.White
        Me.ud_fuellfarbe.Location = New System.Drawing.Point(5, 30)
        Me.ud_fuellfarbe.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_fuellfarbe.Name = "ud_fuellfarbe"
        Me.ud_fuellfarbe.Size = New System.Drawing.Size(240, 25)
        '
        'ud_linienbreite
        '
        Me.ud_linienbreite._controltag = "render"
        Me.ud_linienbreite._max = 100.0R
        Me.ud_linienbreite._min = -1.0R
        Me.ud_linienbreite._sprachtag = "ud_linienbreite"
        Me.ud_linienbreite._standard = -1.0R
        Me.ud_linienbreite._textboxgröße = 100
        Me.ud_linienbreite._unit = units.einheit.length
        Me.ud_linienbreite.BackColor = System.Drawing.Color.White
        Me.ud_linienbreite.Location = New System.Drawing.Point(5, 55)
        Me.ud_linienbreite.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_linienbreite.Name = "ud_linienbreite"
        Me.ud_linienbreite.Size = New System.Drawing.Size(240, 25)
        '
        'edt_rendertext
        '
        Me.edt_rendertext.Multiline = True
        Me.edt_rendertext.Location = New System.Drawing.Point(5, 80)
        Me.edt_rendertext.Name = "edt_rendertext"
        Me.edt_rendertext.Size = New System.Drawing.Size(240, 25)
        '
        'btn_apply
        '
        Me.btn_apply._controltag = "apply"
        Me.btn_apply._resourcefile = "img_yes"
        Me.btn_apply._sprachtag = "btn_apply"
        Me.btn_apply.Location = New System.Drawing.Point(5, 110)
        Me.btn_apply.Name = "btn_apply"
        Me.btn_apply.Size = New System.Drawing.Size(140, 30)
        '
        'dialog_vektorrenderer
        '
        Me.ClientSize = New System.Drawing.Size(250, 145)
        Me.Controls.Add(Me.ud_linienfarbe)
        Me.Controls.Add(Me.ud_fuellfarbe)
        Me.Controls.Add(Me.ud_linienbreite)
        Me.Controls.Add(Me.edt_rendertext)
        Me.Controls.Add(Me.btn_apply)
        Me.Name = "dialog_vektorrenderer"
        Me._sprachtag = "dialog_vektorrenderer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ud_linienfarbe As Calleza.my_ud
    Friend WithEvents ud_fuellfarbe As Calleza.my_ud
    Friend WithEvents ud_linienbreite As Calleza.my_ud
    Friend WithEvents edt_rendertext As Calleza.my_textbox
    Friend WithEvents btn_apply As Calleza.my_button
End Class
