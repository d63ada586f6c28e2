<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class dialog_dxf_einheit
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_dxf_einheit))
        Me.chk_merken = New Calleza.my_CheckBox()
        Me.btn_ok = New Calleza.callezabutton()
        Me.chk_m = New Calleza.my_CheckBox()
        Me.chk_cm = New Calleza.my_CheckBox()
        Me.chk_inch = New Calleza.my_CheckBox()
        Me.chk_mm = New Calleza.my_CheckBox()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chk_merken
        '
        Me.chk_merken.a_rightalign = False
        Me.chk_merken.a_standard = False
        Me.chk_merken.BackColor = System.Drawing.Color.White
        Me.chk_merken.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_merken.Location = New System.Drawing.Point(5, 140)
        Me.chk_merken.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_merken.Name = "chk_merken"
        Me.chk_merken.Size = New System.Drawing.Size(140, 25)
        Me.chk_merken.TabIndex = 478
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.deaktiviert = False
        Me.btn_ok.Location = New System.Drawing.Point(5, 105)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 477
        Me.btn_ok.TabStop = False
        '
        'chk_m
        '
        Me.chk_m.a_rightalign = False
        Me.chk_m.a_standard = False
        Me.chk_m.AutoSize = True
        Me.chk_m.BackColor = System.Drawing.Color.White
        Me.chk_m.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_m.Location = New System.Drawing.Point(5, 55)
        Me.chk_m.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_m.Name = "chk_m"
        Me.chk_m.Size = New System.Drawing.Size(140, 25)
        Me.chk_m.TabIndex = 67
        '
        'chk_cm
        '
        Me.chk_cm.a_rightalign = False
        Me.chk_cm.a_standard = False
        Me.chk_cm.AutoSize = True
        Me.chk_cm.BackColor = System.Drawing.Color.White
        Me.chk_cm.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_cm.Location = New System.Drawing.Point(5, 30)
        Me.chk_cm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_cm.Name = "chk_cm"
        Me.chk_cm.Size = New System.Drawing.Size(140, 25)
        Me.chk_cm.TabIndex = 66
        '
        'chk_inch
        '
        Me.chk_inch.a_rightalign = False
        Me.chk_inch.a_standard = False
        Me.chk_inch.AutoSize = True
        Me.chk_inch.BackColor = System.Drawing.Color.White
        Me.chk_inch.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_inch.Location = New System.Drawing.Point(5, 80)
        Me.chk_inch.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_inch.Name = "chk_inch"
        Me.chk_inch.Size = New System.Drawing.Size(140, 25)
        Me.chk_inch.TabIndex = 65
        '
        'chk_mm
        '
        Me.chk_mm.a_rightalign = False
        Me.chk_mm.a_standard = True
        Me.chk_mm.AutoSize = True
        Me.chk_mm.BackColor = System.Drawing.Color.White
        Me.chk_mm.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
        Me.chk_mm.Location = New System.Drawing.Point(5, 5)
        Me.chk_mm.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chk_mm.Name = "chk_mm"
        Me.chk_mm.Size = New System.Drawing.Size(140, 25)
        Me.chk_mm.TabIndex = 64
        '
        'dialog_dxf_einheit
        '
        Me.ClientSize = New System.Drawing.Size(151, 167)
        Me.Controls.Add(Me.chk_merken)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.chk_m)
        Me.Controls.Add(Me.chk_cm)
        Me.Controls.Add(Me.chk_inch)
        Me.Controls.Add(Me.chk_mm)
        Me.Name = "dialog_dxf_einheit"
        Me.Text = "Drawing units?"
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents chk_mm As my_CheckBox
    Friend WithEvents chk_inch As my_CheckBox
    Friend WithEvents chk_cm As my_CheckBox
    Friend WithEvents chk_m As my_CheckBox
    Friend WithEvents btn_ok As callezabutton
    Friend WithEvents chk_merken As my_CheckBox
End Class
