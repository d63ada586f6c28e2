<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_auto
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
        Me.chk_auto_drill = New Calleza.my_checkbox()
        Me.btn_ok = New Calleza.my_button()
        Me.btn_cancel = New Calleza.my_button()
        Me.SuspendLayout()
        '
        'chk_auto_drill
        '
        Me.chk_auto_drill._controltag = "drill"
        Me.chk_auto_drill._sprachtag = "chk_auto_drill"
        Me.chk_auto_drill.Location = New System.Drawing.Point(5, 5)
        Me.chk_auto_drill.Name = "chk_auto_drill"
        Me.chk_auto_drill.Size = New System.Drawing.Size(240, 20)
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._resourcefile = "img_yes"
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok.Location = New System.Drawing.Point(5, 30)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        '
        'btn_cancel
        '
        Me.btn_cancel._controltag = "cancel"
        Me.btn_cancel._resourcefile = "img_no"
        Me.btn_cancel._sprachtag = "btn_cancel"
        Me.btn_cancel.Location = New System.Drawing.Point(150, 30)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(95, 30)
        '
        'dialog_auto
        '
        Me.ClientSize = New System.Drawing.Size(250, 65)
        Me.Controls.Add(Me.chk_auto_drill)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Name = "dialog_auto"
        Me._sprachtag = "dialog_auto"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents chk_auto_drill As Calleza.my_checkbox
    Friend WithEvents btn_ok As Calleza.my_button
    Friend WithEvents btn_cancel As Calleza.my_button
End Class
