<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_tabs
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_tabs))
        Me.btn_abbrechen = New Calleza.callezabutton
        Me.btn_ok = New Calleza.callezabutton
        Me.ud_maximalanzahl = New Calleza.updown
        Me.ud_minimalanzahl = New Calleza.updown
        Me.ud_sollabstand = New Calleza.updown
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.a_resourcefile = "img_no"
        Me.btn_abbrechen.a_rotation = 0!
        Me.btn_abbrechen.BackgroundImage = CType(resources.GetObject("btn_abbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btn_abbrechen.Location = New System.Drawing.Point(151, 80)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(140, 30)
        Me.btn_abbrechen.TabIndex = 477
        Me.btn_abbrechen.TabStop = False
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(5, 80)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 476
        Me.btn_ok.TabStop = False
        '
        'ud_maximalanzahl
        '
        Me.ud_maximalanzahl.a_automatik = False
        Me.ud_maximalanzahl.a_Liste = False
        Me.ud_maximalanzahl.a_max = 1000.0!
        Me.ud_maximalanzahl.a_min = 1.0!
        Me.ud_maximalanzahl.a_reihenfolgefeld = False
        Me.ud_maximalanzahl.a_standard = 10.0!
        Me.ud_maximalanzahl.a_textboxgröße = 80
        Me.ud_maximalanzahl.a_unit = Calleza.units.einheit.faktor
        Me.ud_maximalanzahl.BackColor = System.Drawing.Color.White
        Me.ud_maximalanzahl.Location = New System.Drawing.Point(5, 55)
        Me.ud_maximalanzahl.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_maximalanzahl.Name = "ud_maximalanzahl"
        Me.ud_maximalanzahl.Size = New System.Drawing.Size(286, 25)
        Me.ud_maximalanzahl.TabIndex = 30
        '
        'ud_minimalanzahl
        '
        Me.ud_minimalanzahl.a_automatik = False
        Me.ud_minimalanzahl.a_Liste = False
        Me.ud_minimalanzahl.a_max = 1000.0!
        Me.ud_minimalanzahl.a_min = 1.0!
        Me.ud_minimalanzahl.a_reihenfolgefeld = False
        Me.ud_minimalanzahl.a_standard = 3.0!
        Me.ud_minimalanzahl.a_textboxgröße = 80
        Me.ud_minimalanzahl.a_unit = Calleza.units.einheit.faktor
        Me.ud_minimalanzahl.BackColor = System.Drawing.Color.White
        Me.ud_minimalanzahl.Location = New System.Drawing.Point(5, 30)
        Me.ud_minimalanzahl.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_minimalanzahl.Name = "ud_minimalanzahl"
        Me.ud_minimalanzahl.Size = New System.Drawing.Size(286, 25)
        Me.ud_minimalanzahl.TabIndex = 20
        '
        'ud_sollabstand
        '
        Me.ud_sollabstand.a_automatik = False
        Me.ud_sollabstand.a_Liste = False
        Me.ud_sollabstand.a_max = 1000.0!
        Me.ud_sollabstand.a_min = 0.0!
        Me.ud_sollabstand.a_reihenfolgefeld = False
        Me.ud_sollabstand.a_standard = 50.0!
        Me.ud_sollabstand.a_textboxgröße = 80
        Me.ud_sollabstand.a_unit = Calleza.units.einheit.länge
        Me.ud_sollabstand.BackColor = System.Drawing.Color.White
        Me.ud_sollabstand.Location = New System.Drawing.Point(5, 5)
        Me.ud_sollabstand.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_sollabstand.Name = "ud_sollabstand"
        Me.ud_sollabstand.Size = New System.Drawing.Size(286, 25)
        Me.ud_sollabstand.TabIndex = 10
        '
        'dialog_anbinden
        '
        Me.ClientSize = New System.Drawing.Size(296, 116)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.ud_maximalanzahl)
        Me.Controls.Add(Me.ud_minimalanzahl)
        Me.Controls.Add(Me.ud_sollabstand)
        Me.Name = "dialog_anbinden"
        Me.TopMost = True
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ud_sollabstand As Calleza.updown
    Friend WithEvents ud_minimalanzahl As Calleza.updown
    Friend WithEvents ud_maximalanzahl As Calleza.updown
    Friend WithEvents btn_ok As Calleza.callezabutton
    Friend WithEvents btn_abbrechen As Calleza.callezabutton
End Class
