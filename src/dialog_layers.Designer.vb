<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_layers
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
        Me.lst_layers = New Calleza.my_dropdown()
        Me.chk_layer_visible = New Calleza.my_checkbox()
        Me.btn_ok = New Calleza.my_button()
        Me.SuspendLayout()
        '
        'lst_layers
        '
        Me.lst_layers._controltag = "layer"
        Me.lst_layers._sprachtag = "lst_layers"
        Me.lst_layers._textboxsize = 140
        Me.lst_layers._typ = my_dropdown.e_dropdown.regular
        Me.lst_layers.BackColor = System.Drawing.Color.White
        Me.lst_layers.Location = New System.Drawing.Point(5, 5)
        Me.lst_layers.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_layers.Name = "lst_layers"
        Me.lst_layers.Size = New System.Drawing.Size(240, 21)
        '
        'chk_layer_visible
        '
        Me.chk_layer_visible._controltag = "visible"
        Me.chk_layer_visible._sprachtag = "chk_layer_visible"
        Me.chk_layer_visible.Location = New System.Drawing.Point(5, 30)
        Me.chk_layer_visible.Name = "chk_layer_visible"
        Me.chk_layer_visible.Size = New System.Drawing.Size(240, 20)
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._resourcefile = "img_yes"
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok.Location = New System.Drawing.Point(5, 55)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        '
        'dialog_layers
        '
        Me.ClientSize = New System.Drawing.Size(250, 90)
        Me.Controls.Add(Me.lst_layers)
        Me.Controls.Add(Me.chk_layer_visible)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_layers"
        Me._sprachtag = "dialog_layers"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst_layers As Calleza.my_dropdown
    Friend WithEvents chk_layer_visible As Calleza.my_checkbox
    Friend WithEvents btn_ok As Calleza.my_button
End Class
