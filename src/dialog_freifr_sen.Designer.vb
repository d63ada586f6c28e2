<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_overcut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_overcut))
        Me.ud_mindestwinkel = New Calleza.updown
        Me.ud_maximalwinkel = New Calleza.updown
        Me.btn_abbrechen = New Calleza.callezabutton
        Me.btn_ok = New Calleza.callezabutton
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ud_mindestwinkel
        '
        Me.ud_mindestwinkel.a_automatik = False
        Me.ud_mindestwinkel.a_Liste = False
        Me.ud_mindestwinkel.a_max = 135.0!
        Me.ud_mindestwinkel.a_min = 45.0!
        Me.ud_mindestwinkel.a_reihenfolgefeld = False
        Me.ud_mindestwinkel.a_standard = 70.0!
        Me.ud_mindestwinkel.a_textboxgröße = 80
        Me.ud_mindestwinkel.a_unit = Calleza.units.einheit.grad
        Me.ud_mindestwinkel.BackColor = System.Drawing.Color.White
        Me.ud_mindestwinkel.Location = New System.Drawing.Point(5, 5)
        Me.ud_mindestwinkel.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_mindestwinkel.Name = "ud_mindestwinkel"
        Me.ud_mindestwinkel.Size = New System.Drawing.Size(285, 25)
        Me.ud_mindestwinkel.TabIndex = 482
        '
        'ud_maximalwinkel
        '
        Me.ud_maximalwinkel.a_automatik = False
        Me.ud_maximalwinkel.a_Liste = False
        Me.ud_maximalwinkel.a_max = 135.0!
        Me.ud_maximalwinkel.a_min = 45.0!
        Me.ud_maximalwinkel.a_reihenfolgefeld = False
        Me.ud_maximalwinkel.a_standard = 110.0!
        Me.ud_maximalwinkel.a_textboxgröße = 80
        Me.ud_maximalwinkel.a_unit = Calleza.units.einheit.grad
        Me.ud_maximalwinkel.BackColor = System.Drawing.Color.White
        Me.ud_maximalwinkel.Location = New System.Drawing.Point(0, 30)
        Me.ud_maximalwinkel.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_maximalwinkel.Name = "ud_maximalwinkel"
        Me.ud_maximalwinkel.Size = New System.Drawing.Size(290, 25)
        Me.ud_maximalwinkel.TabIndex = 484
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.a_resourcefile = "img_no"
        Me.btn_abbrechen.a_rotation = 0!
        Me.btn_abbrechen.BackgroundImage = CType(resources.GetObject("btn_abbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btn_abbrechen.Location = New System.Drawing.Point(150, 55)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(140, 30)
        Me.btn_abbrechen.TabIndex = 487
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
        Me.btn_ok.TabIndex = 486
        Me.btn_ok.TabStop = False
        '
        'dialog_freifräsen
        '
        Me.ClientSize = New System.Drawing.Size(296, 91)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.ud_maximalwinkel)
        Me.Controls.Add(Me.ud_mindestwinkel)
        Me.Name = "dialog_freifräsen"
        Me.TopMost = True
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ud_mindestwinkel As Calleza.updown
    Friend WithEvents ud_maximalwinkel As Calleza.updown
    Friend WithEvents btn_abbrechen As Calleza.callezabutton
    Friend WithEvents btn_ok As Calleza.callezabutton
End Class
