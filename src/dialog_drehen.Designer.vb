<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dialog_drehen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_drehen))
        Me.btn_abbrechen = New Calleza.callezabutton()
        Me.btn_ok = New Calleza.callezabutton()
        Me.ud_drehwinkel = New Calleza.updown()
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.a_resourcefile = "img_no"
        Me.btn_abbrechen.a_rotation = 0!
        Me.btn_abbrechen.BackgroundImage = CType(resources.GetObject("btn_abbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btn_abbrechen.Location = New System.Drawing.Point(150, 30)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(140, 30)
        Me.btn_abbrechen.TabIndex = 479
        Me.btn_abbrechen.TabStop = False
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(5, 30)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 478
        Me.btn_ok.TabStop = False
        '
        'ud_drehwinkel
        '
        Me.ud_drehwinkel.a_automatik = False
        Me.ud_drehwinkel.a_Liste = False
        Me.ud_drehwinkel.a_max = 360.0!
        Me.ud_drehwinkel.a_min = -360.0!
        Me.ud_drehwinkel.a_reihenfolgefeld = False
        Me.ud_drehwinkel.a_standard = 0.0!
        Me.ud_drehwinkel.a_textboxgröße = 80
        Me.ud_drehwinkel.a_unit = Calleza.units.einheit.grad
        Me.ud_drehwinkel.BackColor = System.Drawing.Color.White
        Me.ud_drehwinkel.Location = New System.Drawing.Point(5, 5)
        Me.ud_drehwinkel.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_drehwinkel.Name = "ud_drehwinkel"
        Me.ud_drehwinkel.Size = New System.Drawing.Size(285, 25)
        Me.ud_drehwinkel.TabIndex = 480
        '
        'dialog_drehen
        '
        Me.ClientSize = New System.Drawing.Size(295, 65)
        Me.Controls.Add(Me.ud_drehwinkel)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_drehen"
        Me.TopMost = True
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_abbrechen As callezabutton
    Friend WithEvents btn_ok As callezabutton
    Friend WithEvents ud_drehwinkel As updown
End Class
