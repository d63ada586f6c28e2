<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_werkzeugliste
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
        Me.scrollbar = New System.Windows.Forms.VScrollBar()
        Me.anzeige = New System.Windows.Forms.PictureBox()
        Me.mnu_datei = New Calleza.my_ToolStripMenuItem()
        Me.mnu_öffnen = New Calleza.my_ToolStripMenuItem()
        Me.mnu_speichern = New Calleza.my_ToolStripMenuItem()
        Me.mnu_standard_speichern = New Calleza.my_ToolStripMenuItem()
        Me.mnu_standard_wiederherstellen = New Calleza.my_ToolStripMenuItem()
        Me.mnu_ansicht = New Calleza.my_ToolStripMenuItem()
        Me.mnu_nummer = New Calleza.my_ToolStripMenuItem()
        Me.mnu_name = New Calleza.my_ToolStripMenuItem()
        Me.mnu_durchmesser = New Calleza.my_ToolStripMenuItem()
        Me.mnu_zustellung = New Calleza.my_ToolStripMenuItem()
        Me.mnu_lvorschub = New Calleza.my_ToolStripMenuItem()
        Me.mnu_zvorschub = New Calleza.my_ToolStripMenuItem()
        Me.mnu_drehzahl = New Calleza.my_ToolStripMenuItem()
        Me.mnu_eintauchwinkel = New Calleza.my_ToolStripMenuItem()
        Me.mnu_spitzenwinkel = New Calleza.my_ToolStripMenuItem()
        Me.mnu_räumzustellung = New Calleza.my_ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnu_einheiten = New Calleza.my_ToolStripMenuItem()
        Me.menü = New System.Windows.Forms.MenuStrip()
        Me.mnu_sortieren = New Calleza.my_ToolStripMenuItem()
        Me.mnu_sortieren_name = New Calleza.my_ToolStripMenuItem()
        Me.mnu_sortieren_nummer = New Calleza.my_ToolStripMenuItem()
        Me.mnu_sortieren_durchmesser = New Calleza.my_ToolStripMenuItem()
        Me.textbox = New Calleza.my_textbox()
        CType(Me.anzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menü.SuspendLayout()
        Me.SuspendLayout()
        '
        'scrollbar
        '
        Me.scrollbar.LargeChange = 1
        Me.scrollbar.Location = New System.Drawing.Point(460, 26)
        Me.scrollbar.Maximum = 90
        Me.scrollbar.Name = "scrollbar"
        Me.scrollbar.Size = New System.Drawing.Size(20, 222)
        Me.scrollbar.TabIndex = 447
        '
        'anzeige
        '
        Me.anzeige.BackColor = System.Drawing.Color.White
        Me.anzeige.Location = New System.Drawing.Point(0, 26)
        Me.anzeige.Name = "anzeige"
        Me.anzeige.Size = New System.Drawing.Size(457, 222)
        Me.anzeige.TabIndex = 446
        Me.anzeige.TabStop = False
        '
        'mnu_datei
        '
        Me.mnu_datei.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_öffnen, Me.mnu_speichern, Me.mnu_standard_speichern, Me.mnu_standard_wiederherstellen})
        Me.mnu_datei.Name = "mnu_datei"
        Me.mnu_datei.Size = New System.Drawing.Size(46, 20)
        Me.mnu_datei.Text = "Datei"
        '
        'mnu_öffnen
        '
        Me.mnu_öffnen.Name = "mnu_öffnen"
        Me.mnu_öffnen.Size = New System.Drawing.Size(210, 22)
        Me.mnu_öffnen.Text = "Öffnen"
        '
        'mnu_speichern
        '
        Me.mnu_speichern.Name = "mnu_speichern"
        Me.mnu_speichern.Size = New System.Drawing.Size(210, 22)
        Me.mnu_speichern.Text = "Speichern"
        '
        'mnu_standard_speichern
        '
        Me.mnu_standard_speichern.Name = "mnu_standard_speichern"
        Me.mnu_standard_speichern.Size = New System.Drawing.Size(210, 22)
        Me.mnu_standard_speichern.Text = "Als Standard speichern"
        '
        'mnu_standard_wiederherstellen
        '
        Me.mnu_standard_wiederherstellen.Name = "mnu_standard_wiederherstellen"
        Me.mnu_standard_wiederherstellen.Size = New System.Drawing.Size(210, 22)
        Me.mnu_standard_wiederherstellen.Text = "Standard wiederherstellen"
        '
        'mnu_ansicht
        '
        Me.mnu_ansicht.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_nummer, Me.mnu_name, Me.mnu_durchmesser, Me.mnu_zustellung, Me.mnu_lvorschub, Me.mnu_zvorschub, Me.mnu_drehzahl, Me.mnu_eintauchwinkel, Me.mnu_spitzenwinkel, Me.mnu_räumzustellung, Me.ToolStripSeparator1, Me.mnu_einheiten})
        Me.mnu_ansicht.Name = "mnu_ansicht"
        Me.mnu_ansicht.Size = New System.Drawing.Size(59, 20)
        Me.mnu_ansicht.Text = "Ansicht"
        '
        'mnu_nummer
        '
        Me.mnu_nummer.Checked = True
        Me.mnu_nummer.CheckOnClick = True
        Me.mnu_nummer.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_nummer.Name = "mnu_nummer"
        Me.mnu_nummer.Size = New System.Drawing.Size(169, 22)
        Me.mnu_nummer.Text = "Nummer"
        '
        'mnu_name
        '
        Me.mnu_name.Checked = True
        Me.mnu_name.CheckOnClick = True
        Me.mnu_name.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_name.Name = "mnu_name"
        Me.mnu_name.Size = New System.Drawing.Size(169, 22)
        Me.mnu_name.Text = "Name"
        '
        'mnu_durchmesser
        '
        Me.mnu_durchmesser.Checked = True
        Me.mnu_durchmesser.CheckOnClick = True
        Me.mnu_durchmesser.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_durchmesser.Name = "mnu_durchmesser"
        Me.mnu_durchmesser.Size = New System.Drawing.Size(169, 22)
        Me.mnu_durchmesser.Text = "Durchmesser"
        '
        'mnu_zustellung
        '
        Me.mnu_zustellung.Checked = True
        Me.mnu_zustellung.CheckOnClick = True
        Me.mnu_zustellung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_zustellung.Name = "mnu_zustellung"
        Me.mnu_zustellung.Size = New System.Drawing.Size(169, 22)
        Me.mnu_zustellung.Text = "Zustellung"
        '
        'mnu_lvorschub
        '
        Me.mnu_lvorschub.Checked = True
        Me.mnu_lvorschub.CheckOnClick = True
        Me.mnu_lvorschub.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_lvorschub.Name = "mnu_lvorschub"
        Me.mnu_lvorschub.Size = New System.Drawing.Size(169, 22)
        Me.mnu_lvorschub.Text = "Längsvorschub"
        '
        'mnu_zvorschub
        '
        Me.mnu_zvorschub.Checked = True
        Me.mnu_zvorschub.CheckOnClick = True
        Me.mnu_zvorschub.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_zvorschub.Name = "mnu_zvorschub"
        Me.mnu_zvorschub.Size = New System.Drawing.Size(169, 22)
        Me.mnu_zvorschub.Text = "Eintauchvorschub"
        '
        'mnu_drehzahl
        '
        Me.mnu_drehzahl.Checked = True
        Me.mnu_drehzahl.CheckOnClick = True
        Me.mnu_drehzahl.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_drehzahl.Name = "mnu_drehzahl"
        Me.mnu_drehzahl.Size = New System.Drawing.Size(169, 22)
        Me.mnu_drehzahl.Text = "Drehzahl"
        '
        'mnu_eintauchwinkel
        '
        Me.mnu_eintauchwinkel.Checked = True
        Me.mnu_eintauchwinkel.CheckOnClick = True
        Me.mnu_eintauchwinkel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_eintauchwinkel.Name = "mnu_eintauchwinkel"
        Me.mnu_eintauchwinkel.Size = New System.Drawing.Size(169, 22)
        Me.mnu_eintauchwinkel.Text = "Eintauchwinkel"
        '
        'mnu_spitzenwinkel
        '
        Me.mnu_spitzenwinkel.Checked = True
        Me.mnu_spitzenwinkel.CheckOnClick = True
        Me.mnu_spitzenwinkel.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_spitzenwinkel.Name = "mnu_spitzenwinkel"
        Me.mnu_spitzenwinkel.Size = New System.Drawing.Size(169, 22)
        Me.mnu_spitzenwinkel.Text = "Spitzenwinkel"
        '
        'mnu_räumzustellung
        '
        Me.mnu_räumzustellung.Checked = True
        Me.mnu_räumzustellung.CheckOnClick = True
        Me.mnu_räumzustellung.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_räumzustellung.Name = "mnu_räumzustellung"
        Me.mnu_räumzustellung.Size = New System.Drawing.Size(169, 22)
        Me.mnu_räumzustellung.Text = "Räumzustellung"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(166, 6)
        '
        'mnu_einheiten
        '
        Me.mnu_einheiten.Checked = True
        Me.mnu_einheiten.CheckOnClick = True
        Me.mnu_einheiten.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnu_einheiten.Name = "mnu_einheiten"
        Me.mnu_einheiten.Size = New System.Drawing.Size(169, 22)
        Me.mnu_einheiten.Text = "Einheiten"
        '
        'menü
        '
        Me.menü.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_datei, Me.mnu_ansicht, Me.mnu_sortieren})
        Me.menü.Location = New System.Drawing.Point(0, 0)
        Me.menü.Name = "menü"
        Me.menü.Size = New System.Drawing.Size(480, 24)
        Me.menü.TabIndex = 450
        Me.menü.Text = "Ansicht"
        '
        'mnu_sortieren
        '
        Me.mnu_sortieren.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_sortieren_name, Me.mnu_sortieren_nummer, Me.mnu_sortieren_durchmesser})
        Me.mnu_sortieren.Name = "mnu_sortieren"
        Me.mnu_sortieren.Size = New System.Drawing.Size(66, 20)
        Me.mnu_sortieren.Text = "Sortieren"
        '
        'mnu_sortieren_name
        '
        Me.mnu_sortieren_name.Name = "mnu_sortieren_name"
        Me.mnu_sortieren_name.Size = New System.Drawing.Size(174, 22)
        Me.mnu_sortieren_name.Text = "Nach Name"
        '
        'mnu_sortieren_nummer
        '
        Me.mnu_sortieren_nummer.Name = "mnu_sortieren_nummer"
        Me.mnu_sortieren_nummer.Size = New System.Drawing.Size(174, 22)
        Me.mnu_sortieren_nummer.Text = "Nach Nummer"
        '
        'mnu_sortieren_durchmesser
        '
        Me.mnu_sortieren_durchmesser.Name = "mnu_sortieren_durchmesser"
        Me.mnu_sortieren_durchmesser.Size = New System.Drawing.Size(174, 22)
        Me.mnu_sortieren_durchmesser.Text = "Nach Durchmesser"
        '
        'textbox
        '
        Me.textbox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox.Location = New System.Drawing.Point(0, 48)
        Me.textbox.Name = "textbox"
        Me.textbox.Size = New System.Drawing.Size(80, 21)
        Me.textbox.TabIndex = 448
        Me.textbox.Visible = False
        '
        'dialog_werkzeugliste
        '
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(480, 248)
        Me.Controls.Add(Me.textbox)
        Me.Controls.Add(Me.scrollbar)
        Me.Controls.Add(Me.anzeige)
        Me.Controls.Add(Me.menü)
        Me.Name = "dialog_werkzeugliste"
        CType(Me.anzeige, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menü.ResumeLayout(False)
        Me.menü.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents textbox As Calleza.my_textbox
    Friend WithEvents scrollbar As System.Windows.Forms.VScrollBar
    Friend WithEvents anzeige As System.Windows.Forms.PictureBox
    Friend WithEvents mnu_datei As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_öffnen As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_speichern As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_ansicht As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_nummer As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_name As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_zustellung As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_lvorschub As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_zvorschub As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_drehzahl As Calleza.my_ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnu_einheiten As Calleza.my_ToolStripMenuItem
    Friend WithEvents menü As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_sortieren As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_sortieren_name As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_sortieren_nummer As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_sortieren_durchmesser As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_standard_speichern As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_standard_wiederherstellen As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_spitzenwinkel As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_räumzustellung As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_durchmesser As Calleza.my_ToolStripMenuItem
    Friend WithEvents mnu_eintauchwinkel As Calleza.my_ToolStripMenuItem

End Class
