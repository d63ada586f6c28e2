<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_savepos
    Inherits my_dialog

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_savepos))
        Me.edt_name = New Calleza.my_textbox()
        Me.chk_move_xy = New Calleza.my_checkbox()
        Me.chk_move_z = New Calleza.my_checkbox()
        Me.chk_restore_xy = New Calleza.my_checkbox()
        Me.chk_restore_z = New Calleza.my_checkbox()
        Me.btn_ok = New Calleza.my_button()
        Me.btn_cancel = New Calleza.my_button()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'edt_name
        '
        Me.edt_name._controltag = ""
        Me.edt_name._sprachtag = "edt_pos_name"
        Me.edt_name.Font = New System.Drawing.Font("Arial", 9.0!)
        Me.edt_name.Location = New System.Drawing.Point(5, 5)
        Me.edt_name.Name = "edt_name"
        Me.edt_name.Size = New System.Drawing.Size(200, 21)
        Me.edt_name.TabIndex = 0
        '
        'chk_move_xy
        '
        Me.chk_move_xy._alignment = Calleza.e_checkboxalign.left
        Me.chk_move_xy._controltag = ""
        Me.chk_move_xy._sprachtag = "chk_move_xy"
        Me.chk_move_xy._standard = True
        Me.chk_move_xy.BackColor = System.Drawing.Color.White
        Me.chk_move_xy.Location = New System.Drawing.Point(5, 30)
        Me.chk_move_xy.Name = "chk_move_xy"
        Me.chk_move_xy.Size = New System.Drawing.Size(200, 25)
        Me.chk_move_xy.TabIndex = 1
        '
        'chk_move_z
        '
        Me.chk_move_z._alignment = Calleza.e_checkboxalign.left
        Me.chk_move_z._controltag = ""
        Me.chk_move_z._sprachtag = "chk_move_z"
        Me.chk_move_z._standard = True
        Me.chk_move_z.BackColor = System.Drawing.Color.White
        Me.chk_move_z.Location = New System.Drawing.Point(5, 55)
        Me.chk_move_z.Name = "chk_move_z"
        Me.chk_move_z.Size = New System.Drawing.Size(200, 25)
        Me.chk_move_z.TabIndex = 2
        '
        'chk_restore_xy
        '
        Me.chk_restore_xy._alignment = Calleza.e_checkboxalign.left
        Me.chk_restore_xy._controltag = ""
        Me.chk_restore_xy._sprachtag = "chk_restore_xy"
        Me.chk_restore_xy._standard = True
        Me.chk_restore_xy.BackColor = System.Drawing.Color.White
        Me.chk_restore_xy.Location = New System.Drawing.Point(5, 80)
        Me.chk_restore_xy.Name = "chk_restore_xy"
        Me.chk_restore_xy.Size = New System.Drawing.Size(200, 25)
        Me.chk_restore_xy.TabIndex = 3
        '
        'chk_restore_z
        '
        Me.chk_restore_z._alignment = Calleza.e_checkboxalign.left
        Me.chk_restore_z._controltag = ""
        Me.chk_restore_z._sprachtag = "chk_restore_z"
        Me.chk_restore_z._standard = True
        Me.chk_restore_z.BackColor = System.Drawing.Color.White
        Me.chk_restore_z.Location = New System.Drawing.Point(5, 105)
        Me.chk_restore_z.Name = "chk_restore_z"
        Me.chk_restore_z.Size = New System.Drawing.Size(200, 25)
        Me.chk_restore_z.TabIndex = 4
        '
        'btn_ok
        '
        Me.btn_ok._alternativtext = ""
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._resourcefile = "img_yes"
        Me.btn_ok._rotation = 0.0R
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok._tag2 = ""
        Me.btn_ok.aktiv = False
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(5, 165)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1090
        Me.btn_ok.TabStop = False
        '
        'btn_cancel
        '
        Me.btn_cancel._alternativtext = ""
        Me.btn_cancel._controltag = "cancel"
        Me.btn_cancel._resourcefile = "img_no"
        Me.btn_cancel._rotation = 0.0R
        Me.btn_cancel._sprachtag = "btn_cancel"
        Me.btn_cancel._tag2 = ""
        Me.btn_cancel.aktiv = False
        Me.btn_cancel.BackgroundImage = CType(resources.GetObject("btn_cancel.BackgroundImage"), System.Drawing.Image)
        Me.btn_cancel.Location = New System.Drawing.Point(5, 130)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(140, 30)
        Me.btn_cancel.TabIndex = 1091
        Me.btn_cancel.TabStop = False
        '
        'dialog_savepos
        '
        Me._sprachtag = "dialog_savepos"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(210, 262)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.chk_restore_z)
        Me.Controls.Add(Me.chk_restore_xy)
        Me.Controls.Add(Me.chk_move_z)
        Me.Controls.Add(Me.chk_move_xy)
        Me.Controls.Add(Me.edt_name)
        Me.Name = "dialog_savepos"
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents edt_name As Calleza.my_textbox
    Friend WithEvents chk_move_xy As Calleza.my_checkbox
    Friend WithEvents chk_move_z As Calleza.my_checkbox
    Friend WithEvents chk_restore_xy As Calleza.my_checkbox
    Friend WithEvents chk_restore_z As Calleza.my_checkbox
    Friend WithEvents btn_ok As Calleza.my_button
    Friend WithEvents btn_cancel As Calleza.my_button
End Class
