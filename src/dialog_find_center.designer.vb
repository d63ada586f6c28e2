<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_find_center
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ct_find_center = New Calleza.my_colortext()
        Me.btn_save_point = New Calleza.my_button()
        Me.btn_ok = New Calleza.my_button()
        Me.btn_cancel = New Calleza.my_button()
        CType(Me.btn_save_point, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_cancel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ct_find_center
        '
        Me.ct_find_center._controltag = ""
        Me.ct_find_center._document = ""
        Me.ct_find_center._sprachtag = "dialog_find_center_tip"
        Me.ct_find_center._has_scrollbar = False
        Me.ct_find_center.Location = New System.Drawing.Point(5, 5)
        Me.ct_find_center.Name = "ct_find_center"
        Me.ct_find_center.Size = New System.Drawing.Size(826, 338)
        Me.ct_find_center.TabIndex = 0
        '
        'btn_save_point
        '
        Me.btn_save_point._controltag = "save"
        Me.btn_save_point._pic = ""
        Me.btn_save_point._rotation = 0.0R
        Me.btn_save_point._sprachtag = "btn_save_point"
        Me.btn_save_point._t_str = ""
        Me.btn_save_point.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btn_save_point.Location = New System.Drawing.Point(5, 349)
        Me.btn_save_point.Name = "btn_save_point"
        Me.btn_save_point.Size = New System.Drawing.Size(145, 30)
        Me.btn_save_point.TabIndex = 1087
        Me.btn_save_point.TabStop = false
        '
        'btn_ok
        '
        Me.btn_ok._controltag = "ok"
        Me.btn_ok._pic = "img_yes"
        Me.btn_ok._rotation = 0.0R
        Me.btn_ok._sprachtag = "btn_ok"
        Me.btn_ok._t_str = ""
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.Location = New System.Drawing.Point(691, 349)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1088
        Me.btn_ok.TabStop = false
        '
        'btn_cancel
        '
        Me.btn_cancel._controltag = "cancel"
        Me.btn_cancel._pic = "img_no"
        Me.btn_cancel._rotation = 0.0R
        Me.btn_cancel._sprachtag = "btn_cancel"
        Me.btn_cancel._t_str = ""
        Me.btn_cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_cancel.Location = New System.Drawing.Point(546, 349)
        Me.btn_cancel.Name = "btn_cancel"
        Me.btn_cancel.Size = New System.Drawing.Size(140, 30)
        Me.btn_cancel.TabIndex = 1089
        Me.btn_cancel.TabStop = false
        '
        'dialog_find_center
        '
        Me._sprachtag = "dialog_find_center"
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 15!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 382)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.btn_cancel)
        Me.Controls.Add(Me.btn_save_point)
        Me.Controls.Add(Me.ct_find_center)
        Me.Name = "dialog_find_center"
        Me.Text = "Kreismitte finden..."
        CType(Me.btn_save_point, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_cancel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents ct_find_center As Calleza.my_colortext
    Friend WithEvents btn_save_point As Calleza.my_button
    Friend WithEvents btn_ok As Calleza.my_button
    Friend WithEvents btn_cancel As Calleza.my_button
End Class
