<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_translatorvorschau1
    Inherits System.Windows.Forms.Form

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
    Private sub InitializeComponent()
        Me.ct_preview = New Calleza.colortext()
        Me.SuspendLayout()
        '
        'ct_preview
        '
        Me.ct_preview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ct_preview.BackColor = System.Drawing.Color.LightGoldenrodYellow
        Me.ct_preview.document = ""
        Me.ct_preview.has_scrollbar = true
        Me.ct_preview.Location = New System.Drawing.Point(0, -1)
        Me.ct_preview.Name = "ct_preview"
        Me.ct_preview.Size = New System.Drawing.Size(785, 565)
        Me.ct_preview.TabIndex = 1064
        '
        'dialog_translatorvorschau1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6!, 13!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 562)
        Me.Controls.Add(Me.ct_preview)
        Me.Name = "dialog_translatorvorschau1"
        Me.Text = "Preview"
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents ct_preview As Calleza.colortext
End Class
