<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_kacheln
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_kacheln))
        Me.btn_abbrechen = New Calleza.callezabutton()
        Me.btn_ok = New Calleza.callezabutton()
        Me.ud_anzahl_x = New Calleza.updown()
        Me.ud_abstand_x = New Calleza.updown()
        Me.ud_abstand_y = New Calleza.updown()
        Me.ud_anzahl_y = New Calleza.updown()
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_abbrechen
        '
        Me.btn_abbrechen.a_resourcefile = "img_no"
        Me.btn_abbrechen.a_rotation = 0.0!
        Me.btn_abbrechen.BackgroundImage = CType(resources.GetObject("btn_abbrechen.BackgroundImage"), System.Drawing.Image)
        Me.btn_abbrechen.Location = New System.Drawing.Point(150, 55)
        Me.btn_abbrechen.Name = "btn_abbrechen"
        Me.btn_abbrechen.Size = New System.Drawing.Size(140, 30)
        Me.btn_abbrechen.TabIndex = 1016
        Me.btn_abbrechen.TabStop = False
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0.0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(5, 55)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1015
        Me.btn_ok.TabStop = False
        '
        'ud_anzahl_x
        '
        Me.ud_anzahl_x.a_automatik = False
        Me.ud_anzahl_x.a_Liste = False
        Me.ud_anzahl_x.a_max = 1000.0!
        Me.ud_anzahl_x.a_min = 1.0!
        Me.ud_anzahl_x.a_reihenfolgefeld = False
        Me.ud_anzahl_x.a_standard = 2.0!
        Me.ud_anzahl_x.a_textboxgröße = 100
        Me.ud_anzahl_x.a_unit = units.einheit.faktor
        Me.ud_anzahl_x.BackColor = System.Drawing.Color.White
        Me.ud_anzahl_x.Location = New System.Drawing.Point(5, 5)
        Me.ud_anzahl_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_anzahl_x.Name = "ud_anzahl_x"
        Me.ud_anzahl_x.Size = New System.Drawing.Size(140, 25)
        Me.ud_anzahl_x.TabIndex = 1017
        '
        'ud_abstand_x
        '
        Me.ud_abstand_x.a_automatik = False
        Me.ud_abstand_x.a_Liste = False
        Me.ud_abstand_x.a_max = 1000.0!
        Me.ud_abstand_x.a_min = -1000.0!
        Me.ud_abstand_x.a_reihenfolgefeld = False
        Me.ud_abstand_x.a_standard = 0.0!
        Me.ud_abstand_x.a_textboxgröße = 100
        Me.ud_abstand_x.a_unit = units.einheit.länge
        Me.ud_abstand_x.BackColor = System.Drawing.Color.White
        Me.ud_abstand_x.Location = New System.Drawing.Point(150, 5)
        Me.ud_abstand_x.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_abstand_x.Name = "ud_abstand_x"
        Me.ud_abstand_x.Size = New System.Drawing.Size(140, 25)
        Me.ud_abstand_x.TabIndex = 1019
        '
        'ud_abstand_y
        '
        Me.ud_abstand_y.a_automatik = False
        Me.ud_abstand_y.a_Liste = False
        Me.ud_abstand_y.a_max = 1000.0!
        Me.ud_abstand_y.a_min = -1000.0!
        Me.ud_abstand_y.a_reihenfolgefeld = False
        Me.ud_abstand_y.a_standard = 0.0!
        Me.ud_abstand_y.a_textboxgröße = 100
        Me.ud_abstand_y.a_unit = units.einheit.länge
        Me.ud_abstand_y.BackColor = System.Drawing.Color.White
        Me.ud_abstand_y.Location = New System.Drawing.Point(150, 30)
        Me.ud_abstand_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_abstand_y.Name = "ud_abstand_y"
        Me.ud_abstand_y.Size = New System.Drawing.Size(140, 25)
        Me.ud_abstand_y.TabIndex = 1022
        '
        'ud_anzahl_y
        '
        Me.ud_anzahl_y.a_automatik = False
        Me.ud_anzahl_y.a_Liste = False
        Me.ud_anzahl_y.a_max = 1000.0!
        Me.ud_anzahl_y.a_min = 1.0!
        Me.ud_anzahl_y.a_reihenfolgefeld = False
        Me.ud_anzahl_y.a_standard = 2.0!
        Me.ud_anzahl_y.a_textboxgröße = 100
        Me.ud_anzahl_y.a_unit = units.einheit.faktor
        Me.ud_anzahl_y.BackColor = System.Drawing.Color.White
        Me.ud_anzahl_y.Location = New System.Drawing.Point(5, 30)
        Me.ud_anzahl_y.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_anzahl_y.Name = "ud_anzahl_y"
        Me.ud_anzahl_y.Size = New System.Drawing.Size(140, 25)
        Me.ud_anzahl_y.TabIndex = 1020
        '
        'dialog_kacheln
        '
        Me.ClientSize = New System.Drawing.Size(294, 90)
        Me.Controls.Add(Me.ud_abstand_y)
        Me.Controls.Add(Me.ud_anzahl_y)
        Me.Controls.Add(Me.ud_abstand_x)
        Me.Controls.Add(Me.ud_anzahl_x)
        Me.Controls.Add(Me.btn_abbrechen)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_kacheln"
        Me.TopMost = True
        CType(Me.btn_abbrechen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_abbrechen As callezabutton
    Friend WithEvents btn_ok As callezabutton
    Friend WithEvents ud_anzahl_x As updown
    Friend WithEvents ud_abstand_x As updown
    Friend WithEvents ud_abstand_y As updown
    Friend WithEvents ud_anzahl_y As updown
End Class
