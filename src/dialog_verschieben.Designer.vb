<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_verschieben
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_verschieben))
        Me.btn_abbrechen = New Calleza.callezabutton()
        Me.btn_ok = New Calleza.callezabutton()
        Me.ud_y = New Calleza.updown()
        Me.ud_x = New Calleza.updown()
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.a_resourcefile = "img_no"
        Me.btn_abbrechen.a_rotation = 0!
        Me.btn_abbrechen.BackgroundImage = CType(resources.GetObject("btn_abbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btn_abbrechen.Location = New System.Drawing.Point(5, 90)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(140, 30)
        Me.btn_abbrechen.TabIndex = 479
        Me.btn_abbrechen.TabStop = false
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
        Me.btn_ok.TabStop = false
        '
        'ud_y
        '
        Me.ud_y.a_automatik = false
        Me.ud_y.a_Liste = false
        Me.ud_y.a_max = 3.402823E+38!
        Me.ud_y.a_min = -999999!
        Me.ud_y.a_reihenfolgefeld = false
        Me.ud_y.a_standard = 0!
        Me.ud_y.a_textboxgröße = 100
        Me.ud_y.a_unit = Calleza.units.einheit.länge
        Me.ud_y.BackColor = System.Drawing.Color.White
        Me.ud_y.Location = New System.Drawing.Point(5, 30)
        Me.ud_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_y.Name = "ud_y"
        Me.ud_y.Size = New System.Drawing.Size(141, 25)
        Me.ud_y.TabIndex = 1025
        '
        'ud_x
        '
        Me.ud_x.a_automatik = false
        Me.ud_x.a_Liste = false
        Me.ud_x.a_max = 3.402823E+38!
        Me.ud_x.a_min = -999999!
        Me.ud_x.a_reihenfolgefeld = false
        Me.ud_x.a_standard = 0!
        Me.ud_x.a_textboxgröße = 100
        Me.ud_x.a_unit = Calleza.units.einheit.länge
        Me.ud_x.BackColor = System.Drawing.Color.White
        Me.ud_x.Location = New System.Drawing.Point(5, 5)
        Me.ud_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_x.Name = "ud_x"
        Me.ud_x.Size = New System.Drawing.Size(141, 25)
        Me.ud_x.TabIndex = 1023
        '
        'dialog_verschieben
        '
        Me.ClientSize = New System.Drawing.Size(150, 125)
        Me.Controls.Add(Me.ud_y)
        Me.Controls.Add(Me.ud_x)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_verschieben"
        Me.TopMost = true
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(false)

    End Sub
    Friend WithEvents btn_abbrechen As Calleza.callezabutton
    Friend WithEvents btn_ok As Calleza.callezabutton
    Friend WithEvents ud_y As updown
    Friend WithEvents ud_x As updown
End Class
