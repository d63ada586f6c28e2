<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_postprocessor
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
        Me.lst_presets = New Calleza.my_liste()
        Me.lst_length_unit_controller = New Calleza.my_dropdown()
        Me.lst_feed_unit_controller = New Calleza.my_dropdown()
        Me.SuspendLayout()
        '
        'lst_presets
        '
        Me.lst_presets._controltag = "presets"
        Me.lst_presets._sprachtag = "lst_presets"
        Me.lst_presets.a_checkboxes = 0
        Me.lst_presets.BackColor = System.Drawing.Color.White
        Me.lst_presets.Location = New System.Drawing.Point(5, 5)
        Me.lst_presets.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_presets.Name = "lst_presets"
        Me.lst_presets.Size = New System.Drawing.Size(315, 357)
        '
        'lst_length_unit_controller
        '
        Me.lst_length_unit_controller._controltag = "length unit controller"
        Me.lst_length_unit_controller._sprachtag = "lst_length_unit_controller"
        Me.lst_length_unit_controller._textboxsize = 215
        Me.lst_length_unit_controller._typ = my_dropdown.e_dropdown.regular
        Me.lst_length_unit_controller.BackColor = System.Drawing.Color.White
        Me.lst_length_unit_controller.Location = New System.Drawing.Point(5, 367)
        Me.lst_length_unit_controller.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_length_unit_controller.Name = "lst_length_unit_controller"
        Me.lst_length_unit_controller.Size = New System.Drawing.Size(315, 21)
        '
        'lst_feed_unit_controller
        '
        Me.lst_feed_unit_controller._controltag = "feed unit controller"
        Me.lst_feed_unit_controller._sprachtag = "lst_feed_unit_controller"
        Me.lst_feed_unit_controller._textboxsize = 215
        Me.lst_feed_unit_controller._typ = my_dropdown.e_dropdown.regular
        Me.lst_feed_unit_controller.BackColor = System.Drawing.Color.White
        Me.lst_feed_unit_controller.Location = New System.Drawing.Point(5, 392)
        Me.lst_feed_unit_controller.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_feed_unit_controller.Name = "lst_feed_unit_controller"
        Me.lst_feed_unit_controller.Size = New System.Drawing.Size(315, 21)
        '
        'dialog_postprocessor
        '
        Me.ClientSize = New System.Drawing.Size(325, 420)
        Me.Controls.Add(Me.lst_presets)
        Me.Controls.Add(Me.lst_length_unit_controller)
        Me.Controls.Add(Me.lst_feed_unit_controller)
        Me.Name = "dialog_postprocessor"
        Me._sprachtag = "dialog_postprocessor"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst_presets As Calleza.my_liste
    Friend WithEvents lst_length_unit_controller As Calleza.my_dropdown
    Friend WithEvents lst_feed_unit_controller As Calleza.my_dropdown
End Class
