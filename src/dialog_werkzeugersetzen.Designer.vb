<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_werkzeugersetzen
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
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_werkzeugersetzen))
Me.lst_von = New System.Windows.Forms.ListBox()
Me.lst_zu = New System.Windows.Forms.ListBox()
Me.nrm_hinzufügen = New Calleza.callezabutton()
Me.ct_hilfe = New Calleza.colortext()
CType(Me.nrm_hinzufügen, System.ComponentModel.ISupportInitialize).BeginInit()
Me.SuspendLayout()
'
'lst_von
'
Me.lst_von.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.lst_von.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
Me.lst_von.FormattingEnabled = True
Me.lst_von.ItemHeight = 18
Me.lst_von.Location = New System.Drawing.Point(5, 221)
Me.lst_von.Name = "lst_von"
Me.lst_von.Size = New System.Drawing.Size(250, 184)
Me.lst_von.TabIndex = 0
'
'lst_zu
'
Me.lst_zu.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.lst_zu.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold)
Me.lst_zu.FormattingEnabled = True
Me.lst_zu.ItemHeight = 18
Me.lst_zu.Location = New System.Drawing.Point(405, 221)
Me.lst_zu.Name = "lst_zu"
Me.lst_zu.Size = New System.Drawing.Size(250, 184)
Me.lst_zu.TabIndex = 1
'
'nrm_hinzufügen
'
Me.nrm_hinzufügen.a_resourcefile = "img_arrow"
Me.nrm_hinzufügen.a_rotation = 0!
Me.nrm_hinzufügen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
Me.nrm_hinzufügen.BackgroundImage = CType(resources.GetObject("nrm_hinzufügen.BackgroundImage"), System.Drawing.Image)
Me.nrm_hinzufügen.Location = New System.Drawing.Point(260, 295)
Me.nrm_hinzufügen.Name = "nrm_hinzufügen"
Me.nrm_hinzufügen.Size = New System.Drawing.Size(140, 30)
Me.nrm_hinzufügen.TabIndex = 478
Me.nrm_hinzufügen.TabStop = False
'
'ct_hilfe
'
Me.ct_hilfe.document = ""
Me.ct_hilfe.has_scrollbar = False
Me.ct_hilfe.Location = New System.Drawing.Point(5, 5)
Me.ct_hilfe.Name = "ct_hilfe"
Me.ct_hilfe.Size = New System.Drawing.Size(649, 209)
Me.ct_hilfe.TabIndex = 479
'
'dialog_werkzeugersetzen
'
Me.ClientSize = New System.Drawing.Size(661, 410)
Me.Controls.Add(Me.ct_hilfe)
Me.Controls.Add(Me.nrm_hinzufügen)
Me.Controls.Add(Me.lst_zu)
Me.Controls.Add(Me.lst_von)
Me.Name = "dialog_werkzeugersetzen"
Me.TopMost = True
CType(Me.nrm_hinzufügen, System.ComponentModel.ISupportInitialize).EndInit()
Me.ResumeLayout(False)

End Sub
    Friend WithEvents lst_von As System.Windows.Forms.ListBox
    Friend WithEvents lst_zu As System.Windows.Forms.ListBox
    Friend WithEvents nrm_hinzufügen As Calleza.callezabutton
    Friend WithEvents ct_hilfe As Calleza.colortext
End Class
