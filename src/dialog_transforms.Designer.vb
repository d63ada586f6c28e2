<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_transforms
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
        Me.ud_transform_x = New Calleza.my_ud()
        Me.ud_transform_y = New Calleza.my_ud()
        Me.ud_transform_angle = New Calleza.my_ud()
        Me.ud_transform_scale = New Calleza.my_ud()
        Me.ud_transform_copy_x = New Calleza.my_ud()
        Me.ud_transform_copy_y = New Calleza.my_ud()
        Me.SuspendLayout()
        '
        'ud_transform_x
        '
        Me.ud_transform_x._controltag = "transform x"
        Me.ud_transform_x._max = 1000000.0R
        Me.ud_transform_x._min = -1000000.0R
        Me.ud_transform_x._sprachtag = "ud_transform_x"
        Me.ud_transform_x._standard = 0.0R
        Me.ud_transform_x._textboxgröße = 100
        Me.ud_transform_x._unit = units.einheit.length
        Me.ud_transform_x.BackColor = System.Drawing.Color.White
        Me.ud_transform_x.Location = New System.Drawing.Point(5, 5)
        Me.ud_transform_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_transform_x.Name = "ud_transform_x"
        Me.ud_transform_x.Size = New System.Drawing.Size(240, 25)
        '
        'ud_transform_y
        '
        Me.ud_transform_y._controltag = "transform y"
        Me.ud_transform_y._max = 1000000.0R
        Me.ud_transform_y._min = -1000000.0R
        Me.ud_transform_y._sprachtag = "ud_transform_y"
        Me.ud_transform_y._standard = 0.0R
        Me.ud_transform_y._textboxgröße = 100
        Me.ud_transform_y._unit = units.einheit.length
        Me.ud_transform_y.BackColor = System.Drawing.Color.White
        Me.ud_transform_y.Location = New System.Drawing.Point(5, 30)
        Me.ud_transform_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_transform_y.Name = "ud_transform_y"
        Me.ud_transform_y.Size = New System.Drawing.Size(240, 25)
        '
        'ud_transform_angle
        '
        Me.ud_transform_angle._controltag = "transform angle"
        Me.ud_transform_angle._max = 360000.0R
        Me.ud_transform_angle._min = -360000.0R
        Me.ud_transform_angle._sprachtag = "ud_transform_angle"
        Me.ud_transform_angle._standard = 0.0R
        Me.ud_transform_angle._textboxgröße = 100
        Me.ud_transform_angle._unit = units.einheit.grad
        Me.ud_transform_angle.BackColor = System.Drawing.Color.White
        Me.ud_transform_angle.Location = New System.Drawing.Point(5, 55)
        Me.ud_transform_angle.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_transform_angle.Name = "ud_transform_angle"
        Me.ud_transform_angle.Size = New System.Drawing.Size(240, 25)
        '
        'ud_transform_scale
        '
        Me.ud_transform_scale._controltag = "transform scale"
        Me.ud_transform_scale._max = 1000000.0R
        Me.ud_transform_scale._min = 0.001R
        Me.ud_transform_scale._sprachtag = "ud_transform_scale"
        Me.ud_transform_scale._standard = 100.0R
        Me.ud_transform_scale._textboxgröße = 100
        Me.ud_transform_scale._unit = units.einheit.prozent
        Me.ud_transform_scale.BackColor = System.Drawing.Color.White
        Me.ud_transform_scale.Location = New System.Drawing.Point(5, 80)
        Me.ud_transform_scale.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_transform_scale.Name = "ud_transform_scale"
        Me.ud_transform_scale.Size = New System.Drawing.Size(240, 25)
        '
        'ud_transform_copy_x
        '
        Me.ud_transform_copy_x._controltag = "copy x"
        Me.ud_transform_copy_x._max = 1000.0R
        Me.ud_transform_copy_x._min = 1.0R
        Me.ud_transform_copy_x._sprachtag = "ud_transform_copy_x"
        Me.ud_transform_copy_x._standard = 1.0R
        Me.ud_transform_copy_x._textboxgröße = 100
        Me.ud_transform_copy_x._unit = units.einheit.int
        Me.ud_transform_copy_x.BackColor = System.Drawing.Color.White
        Me.ud_transform_copy_x.Location = New System.Drawing.Point(5, 105)
        Me.ud_transform_copy_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_transform_copy_x.Name = "ud_transform_copy_x"
        Me.ud_transform_copy_x.Size = New System.Drawing.Size(240, 25)
        '
        'ud_transform_copy_y
        '
        Me.ud_transform_copy_y._controltag = "copy y"
        Me.ud_transform_copy_y._max = 1000.0R
        Me.ud_transform_copy_y._min = 1.0R
        Me.ud_transform_copy_y._sprachtag = "ud_transform_copy_y"
        Me.ud_transform_copy_y._standard = 1.0R
        Me.ud_transform_copy_y._textboxgröße = 100
        Me.ud_transform_copy_y._unit = units.einheit.int
        Me.ud_transform_copy_y.BackColor = System.Drawing.Color.White
        Me.ud_transform_copy_y.Location = New System.Drawing.Point(5, 130)
        Me.ud_transform_copy_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_transform_copy_y.Name = "ud_transform_copy_y"
        Me.ud_transform_copy_y.Size = New System.Drawing.Size(240, 25)
        '
        'dialog_transforms
        '
        Me.ClientSize = New System.Drawing.Size(250, 160)
        Me.Controls.Add(Me.ud_transform_x)
        Me.Controls.Add(Me.ud_transform_y)
        Me.Controls.Add(Me.ud_transform_angle)
        Me.Controls.Add(Me.ud_transform_scale)
        Me.Controls.Add(Me.ud_transform_copy_x)
        Me.Controls.Add(Me.ud_transform_copy_y)
        Me.Name = "dialog_transforms"
        Me._sprachtag = "dialog_transforms"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ud_transform_x As Calleza.my_ud
    Friend WithEvents ud_transform_y As Calleza.my_ud
    Friend WithEvents ud_transform_angle As Calleza.my_ud
    Friend WithEvents ud_transform_scale As Calleza.my_ud
    Friend WithEvents ud_transform_copy_x As Calleza.my_ud
    Friend WithEvents ud_transform_copy_y As Calleza.my_ud
End Class
