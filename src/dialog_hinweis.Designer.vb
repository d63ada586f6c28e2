<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_hinweis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_hinweis))
        Me.edt_text = New Calleza.my_textbox
        Me.btn_ja = New Calleza.callezabutton
        Me.btn_nein = New Calleza.callezabutton
        Me.ud_wert = New Calleza.updown
        Me.ct_hinweis = New Calleza.colortext
        Me.ud_liste = New Calleza.updown
        Me.btn_ok = New Calleza.callezabutton
        CType(Me.btn_ja, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_nein, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'edt_text
        '
        Me.edt_text.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.edt_text.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_text.Location = New System.Drawing.Point(5, 312)
        Me.edt_text.Name = "edt_text"
        Me.edt_text.Size = New System.Drawing.Size(455, 21)
        Me.edt_text.TabIndex = 1018
        '
        'btn_ja
        '
        Me.btn_ja.a_resourcefile = "img_yes"
        Me.btn_ja.a_rotation = 0!
        Me.btn_ja.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ja.BackgroundImage = CType(resources.GetObject("btn_ja.BackgroundImage"), System.Drawing.Image)
        Me.btn_ja.deaktiviert = False
        Me.btn_ja.Location = New System.Drawing.Point(465, 310)
        Me.btn_ja.Name = "btn_ja"
        Me.btn_ja.Size = New System.Drawing.Size(140, 25)
        Me.btn_ja.TabIndex = 1028
        Me.btn_ja.TabStop = False
        '
        'btn_nein
        '
        Me.btn_nein.a_resourcefile = "img_no"
        Me.btn_nein.a_rotation = 0!
        Me.btn_nein.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_nein.BackgroundImage = CType(resources.GetObject("btn_nein.BackgroundImage"), System.Drawing.Image)
        Me.btn_nein.deaktiviert = False
        Me.btn_nein.Location = New System.Drawing.Point(320, 310)
        Me.btn_nein.Name = "btn_nein"
        Me.btn_nein.Size = New System.Drawing.Size(140, 25)
        Me.btn_nein.TabIndex = 1027
        Me.btn_nein.TabStop = False
        '
        'ud_wert
        '
        Me.ud_wert.a_automatik = False
        Me.ud_wert.a_increase = -1.0!
        Me.ud_wert.a_Liste = False
        Me.ud_wert.a_max = 3.402823E+38!
        Me.ud_wert.a_min = 0!
        Me.ud_wert.a_reihenfolgefeld = False
        Me.ud_wert.a_standard = 0!
        Me.ud_wert.a_textboxgröße = 140
        Me.ud_wert.a_unit = Calleza.units.einheit.länge
        Me.ud_wert.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ud_wert.BackColor = System.Drawing.Color.White
        Me.ud_wert.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ud_wert.Location = New System.Drawing.Point(5, 312)
        Me.ud_wert.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_wert.Name = "ud_wert"
        Me.ud_wert.Size = New System.Drawing.Size(455, 21)
        Me.ud_wert.TabIndex = 1025
        '
        'ct_hinweis
        '
        Me.ct_hinweis.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ct_hinweis.BackColor = System.Drawing.Color.White
        Me.ct_hinweis.document = ""
        Me.ct_hinweis.has_scrollbar = False
        Me.ct_hinweis.Location = New System.Drawing.Point(5, 5)
        Me.ct_hinweis.Name = "ct_hinweis"
        Me.ct_hinweis.Size = New System.Drawing.Size(600, 300)
        Me.ct_hinweis.TabIndex = 1021
        '
        'ud_liste
        '
        Me.ud_liste.a_automatik = False
        Me.ud_liste.a_increase = -1.0!
        Me.ud_liste.a_Liste = True
        Me.ud_liste.a_max = 3.402823E+38!
        Me.ud_liste.a_min = 0!
        Me.ud_liste.a_reihenfolgefeld = False
        Me.ud_liste.a_standard = 0!
        Me.ud_liste.a_textboxgröße = 140
        Me.ud_liste.a_unit = Calleza.units.einheit.ohne
        Me.ud_liste.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ud_liste.BackColor = System.Drawing.Color.White
        Me.ud_liste.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ud_liste.Location = New System.Drawing.Point(5, 312)
        Me.ud_liste.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_liste.Name = "ud_liste"
        Me.ud_liste.Size = New System.Drawing.Size(455, 21)
        Me.ud_liste.TabIndex = 1020
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0!
        Me.btn_ok.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.deaktiviert = False
        Me.btn_ok.Location = New System.Drawing.Point(464, 310)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 25)
        Me.btn_ok.TabIndex = 1019
        Me.btn_ok.TabStop = False
        '
        'dialog_hinweis
        '
        Me.ClientSize = New System.Drawing.Size(609, 340)
        Me.Controls.Add(Me.edt_text)
        Me.Controls.Add(Me.ud_liste)
        Me.Controls.Add(Me.btn_ja)
        Me.Controls.Add(Me.btn_nein)
        Me.Controls.Add(Me.ud_wert)
        Me.Controls.Add(Me.ct_hinweis)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_hinweis"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        CType(Me.btn_ja, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_nein, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents edt_text As Calleza.my_textbox
    Friend WithEvents btn_ok As Calleza.callezabutton
    Friend WithEvents ud_liste As Calleza.updown
    Friend WithEvents ct_hinweis As Calleza.colortext
    Friend WithEvents ud_wert As Calleza.updown
    Friend WithEvents btn_nein As Calleza.callezabutton
    Friend WithEvents btn_ja As Calleza.callezabutton
End Class
