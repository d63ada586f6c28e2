<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_preset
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
        Me.lst_language = New Calleza.my_dropdown()
        Me.lst_baselanguage = New Calleza.my_dropdown()
        Me.btn_ok = New Calleza.my_button()
        Me.SuspendLayout()
        '
        'lst_language
        '
        Me.lst_language._controltag = "language"
        Me.lst_language._sprachtag = "lst_language"
        Me.lst_language._textboxsize = 140
        Me.lst_language._typ = my_dropdown.e_dropdown.regular
        Me.lst_language.BackColor = System.Drawing.Color.White
        Me.lst_language.Location = New System.Drawing.Point(5, 5)
        Me.lst_language.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_language.Name = "lst_language"
        Me.lst_language.Size = New System.Drawing.Size(240, 21)
        '
        'lst_baselanguage
        '
        Me.lst_baselanguage._controltag = "base language"
        Me.lst_baselanguage._sprachtag = "lst_baselanguage"
        Me.lst_baselanguage._textboxsize = 140
        Me.lst_baselanguage._typ = my_dropdown.e_dropdown.regular
        Me.lst_baselanguage.BackColor = System.Drawing.Color.White
        Me.lst_baselanguage.Location = New System.Drawing.Point(5, 30)
        Me.lst_baselanguage.Margin = New System.Windows.Forms.Padding(5)
        Me.lst_baselanguage.Name = "lst_baselanguage"
        Me.lst_baselanguage.Size = New System.Drawing.Size(240, 21)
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
        'dialog_preset
        '
        Me.ClientSize = New System.Drawing.Size(250, 90)
        Me.Controls.Add(Me.lst_language)
        Me.Controls.Add(Me.lst_baselanguage)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_preset"
        Me._sprachtag = "dialog_preset"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lst_language As Calleza.my_dropdown
    Friend WithEvents lst_baselanguage As Calleza.my_dropdown
    Friend WithEvents btn_ok As Calleza.my_button
End Class
