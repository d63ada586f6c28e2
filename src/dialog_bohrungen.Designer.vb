<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dialog_bohrungen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_bohrungen))
        Me.ud_minus = New Calleza.updown()
        Me.ud_plus = New Calleza.updown()
        Me.ud_dia = New Calleza.updown()
        Me.btn_abbrechen = New Calleza.callezabutton()
        Me.btn_ok = New Calleza.callezabutton()
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ud_minus
        '
        Me.ud_minus.a_automatik = False
        Me.ud_minus.a_Liste = False
        Me.ud_minus.a_max = 100.0!
        Me.ud_minus.a_min = 0.0!
        Me.ud_minus.a_reihenfolgefeld = False
        Me.ud_minus.a_standard = 0.1!
        Me.ud_minus.a_textboxgröße = 100
        Me.ud_minus.a_unit = Calleza.units.einheit.länge
        Me.ud_minus.BackColor = System.Drawing.Color.White
        Me.ud_minus.Location = New System.Drawing.Point(150, 30)
        Me.ud_minus.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_minus.Name = "ud_minus"
        Me.ud_minus.Size = New System.Drawing.Size(139, 25)
        Me.ud_minus.TabIndex = 482
        '
        'ud_plus
        '
        Me.ud_plus.a_automatik = False
        Me.ud_plus.a_Liste = False
        Me.ud_plus.a_max = 100.0!
        Me.ud_plus.a_min = 0.0!
        Me.ud_plus.a_reihenfolgefeld = False
        Me.ud_plus.a_standard = 0.1!
        Me.ud_plus.a_textboxgröße = 100
        Me.ud_plus.a_unit = Calleza.units.einheit.länge
        Me.ud_plus.BackColor = System.Drawing.Color.White
        Me.ud_plus.Location = New System.Drawing.Point(150, 5)
        Me.ud_plus.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_plus.Name = "ud_plus"
        Me.ud_plus.Size = New System.Drawing.Size(139, 25)
        Me.ud_plus.TabIndex = 481
        '
        'ud_dia
        '
        Me.ud_dia.a_automatik = False
        Me.ud_dia.a_Liste = False
        Me.ud_dia.a_max = 1000.0!
        Me.ud_dia.a_min = 0.1!
        Me.ud_dia.a_reihenfolgefeld = False
        Me.ud_dia.a_standard = 3.0!
        Me.ud_dia.a_textboxgröße = 100
        Me.ud_dia.a_unit = Calleza.units.einheit.länge
        Me.ud_dia.BackColor = System.Drawing.Color.White
        Me.ud_dia.Location = New System.Drawing.Point(5, 15)
        Me.ud_dia.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_dia.Name = "ud_dia"
        Me.ud_dia.Size = New System.Drawing.Size(140, 25)
        Me.ud_dia.TabIndex = 480
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.a_resourcefile = "img_no"
        Me.btn_abbrechen.a_rotation = 0!
        Me.btn_abbrechen.BackgroundImage = CType(resources.GetObject("btn_abbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btn_abbrechen.Location = New System.Drawing.Point(150, 55)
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
        Me.btn_ok.Location = New System.Drawing.Point(5, 55)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 478
        Me.btn_ok.TabStop = False
        '
        'dialog_bohrungen
        '
        Me.ClientSize = New System.Drawing.Size(295, 90)
        Me.Controls.Add(Me.ud_minus)
        Me.Controls.Add(Me.ud_plus)
        Me.Controls.Add(Me.ud_dia)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_bohrungen"
        Me.TopMost = True
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_abbrechen As callezabutton
    Friend WithEvents btn_ok As callezabutton
    Friend WithEvents ud_dia As updown
    Friend WithEvents ud_plus As updown
    Friend WithEvents ud_minus As updown
End Class
