<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_carve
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
        Me.btn_ok = New Calleza.my_button()
        Me.SuspendLayout()
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._resourcefile = "img_yes"
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok.Location = New System.Drawing.Point(5, 5)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        '
        'dialog_carve
        '
        Me.ClientSize = New System.Drawing.Size(150, 40)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_carve"
        Me._sprachtag = "dialog_carve"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ok As Calleza.my_button
End Class
