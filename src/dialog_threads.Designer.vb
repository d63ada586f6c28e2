<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_threads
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
        Me.lst_threads = New Calleza.my_dropdown()
        Me.ud_hole_depth = New Calleza.my_ud()
        Me.SuspendLayout()
        '
        'lst_threads
        '
        Me.lst_threads._controltag = "thread"
        Me.lst_threads._sprachtag = "lst_threads"
        Me.lst_threads._textboxsize = 140
        Me.lst_threads._typ = my_dropdown.e_dropdown.regular
        Me.lst_threads.BackColor = System.Drawing.Color.White
        Me.lst_threads.Location = New System.Drawing.Point(5, 5)
        Me.lst_threads.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_threads.Name = "lst_threads"
        Me.lst_threads.Size = New System.Drawing.Size(240, 21)
        '
        'ud_hole_depth
        '
        Me.ud_hole_depth._controltag = "hole depth"
        Me.ud_hole_depth._max = 10000.0R
        Me.ud_hole_depth._min = 0.0R
        Me.ud_hole_depth._sprachtag = "ud_hole_depth"
        Me.ud_hole_depth._standard = 10.0R
        Me.ud_hole_depth._textboxgröße = 100
        Me.ud_hole_depth._unit = units.einheit.length
        Me.ud_hole_depth.BackColor = System.Drawing.Color.White
        Me.ud_hole_depth.Location = New System.Drawing.Point(5, 30)
        Me.ud_hole_depth.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_hole_depth.Name = "ud_hole_depth"
        Me.ud_hole_depth.Size = New System.Drawing.Size(240, 25)
        '
        'dialog_threads
        '
        Me.ClientSize = New System.Drawing.Size(250, 60)
        Me.Controls.Add(Me.lst_threads)
        Me.Controls.Add(Me.ud_hole_depth)
        Me.Name = "dialog_threads"
        Me._sprachtag = "dialog_threads"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst_threads As Calleza.my_dropdown
    Friend WithEvents ud_hole_depth As Calleza.my_ud
End Class
