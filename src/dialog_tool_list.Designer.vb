<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_tool_list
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
        Me.scrollbar = New Calleza.my_scrollbar()
        Me.anzeige = New System.Windows.Forms.PictureBox()
        Me.mnu_file = New Calleza.my_MenuItem()
        Me.mnu_tool_open = New Calleza.my_MenuItem()
        Me.mnu_tool_save = New Calleza.my_MenuItem()
        Me.mnu_save_standard = New Calleza.my_MenuItem()
        Me.mnu_restore_standard = New Calleza.my_MenuItem()
        Me.mnu_tools_view = New Calleza.my_MenuItem()
        Me.menü = New System.Windows.Forms.MenuStrip()
        Me.mnu_sort = New Calleza.my_MenuItem()
        Me.mnu_by_name = New Calleza.my_MenuItem()
        Me.mnu_by_number = New Calleza.my_MenuItem()
        Me.mnu_by_diameter = New Calleza.my_MenuItem()
        Me.textbox = New Calleza.my_textbox()
        CType(Me.anzeige, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.menü.SuspendLayout()
        Me.SuspendLayout()
        '
        'scrollbar
        '
        Me.scrollbar._controltag = ""
        Me.scrollbar._sprachtag = ""
        Me.scrollbar.BackColor = System.Drawing.Color.White
        Me.scrollbar.Location = New System.Drawing.Point(460, 26)
        Me.scrollbar.max = 100
        Me.scrollbar.Name = "scrollbar"
        Me.scrollbar.Size = New System.Drawing.Size(19, 222)
        Me.scrollbar.TabIndex = 447
        Me.scrollbar.value = 0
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
        'mnu_file
        '
        Me.mnu_file._controltag = ""
        Me.mnu_file._sprachtag = "mnu_file"
        Me.mnu_file.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_tool_open, Me.mnu_tool_save, Me.mnu_save_standard, Me.mnu_restore_standard})
        Me.mnu_file.Name = "mnu_file"
        Me.mnu_file.Size = New System.Drawing.Size(46, 20)
        Me.mnu_file.Text = "Datei"
        '
        'mnu_tool_open
        '
        Me.mnu_tool_open._controltag = "open"
        Me.mnu_tool_open._sprachtag = "mnu_tool_open"
        Me.mnu_tool_open.Name = "mnu_tool_open"
        Me.mnu_tool_open.Size = New System.Drawing.Size(210, 22)
        Me.mnu_tool_open.Text = "Öffnen"
        '
        'mnu_tool_save
        '
        Me.mnu_tool_save._controltag = "save"
        Me.mnu_tool_save._sprachtag = "mnu_tool_save"
        Me.mnu_tool_save.Name = "mnu_tool_save"
        Me.mnu_tool_save.Size = New System.Drawing.Size(210, 22)
        Me.mnu_tool_save.Text = "Speichern"
        '
        'mnu_save_standard
        '
        Me.mnu_save_standard._controltag = "save standard"
        Me.mnu_save_standard._sprachtag = "mnu_save_standard"
        Me.mnu_save_standard.Name = "mnu_save_standard"
        Me.mnu_save_standard.Size = New System.Drawing.Size(210, 22)
        Me.mnu_save_standard.Text = "Als Standard speichern"
        '
        'mnu_restore_standard
        '
        Me.mnu_restore_standard._controltag = "restore standard"
        Me.mnu_restore_standard._sprachtag = "mnu_restore_standard"
        Me.mnu_restore_standard.Name = "mnu_restore_standard"
        Me.mnu_restore_standard.Size = New System.Drawing.Size(210, 22)
        Me.mnu_restore_standard.Text = "Standard wiederherstellen"
        '
        'mnu_tools_view
        '
        Me.mnu_tools_view._controltag = ""
        Me.mnu_tools_view._sprachtag = "mnu_tools_view"
        Me.mnu_tools_view.Name = "mnu_tools_view"
        Me.mnu_tools_view.Size = New System.Drawing.Size(59, 20)
        Me.mnu_tools_view.Text = "Ansicht"
        '
        'menü
        '
        Me.menü.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_file, Me.mnu_tools_view, Me.mnu_sort})
        Me.menü.Location = New System.Drawing.Point(0, 0)
        Me.menü.Name = "menü"
        Me.menü.Size = New System.Drawing.Size(480, 24)
        Me.menü.TabIndex = 450
        Me.menü.Text = "Ansicht"
        '
        'mnu_sort
        '
        Me.mnu_sort._controltag = ""
        Me.mnu_sort._sprachtag = "mnu_sort"
        Me.mnu_sort.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnu_by_name, Me.mnu_by_number, Me.mnu_by_diameter})
        Me.mnu_sort.Name = "mnu_sort"
        Me.mnu_sort.Size = New System.Drawing.Size(66, 20)
        Me.mnu_sort.Text = "Sortieren"
        '
        'mnu_by_name
        '
        Me.mnu_by_name._controltag = "by name"
        Me.mnu_by_name._sprachtag = "mnu_by_name"
        Me.mnu_by_name.Name = "mnu_by_name"
        Me.mnu_by_name.Size = New System.Drawing.Size(174, 22)
        Me.mnu_by_name.Text = "Nach Name"
        '
        'mnu_by_number
        '
        Me.mnu_by_number._controltag = "by number"
        Me.mnu_by_number._sprachtag = "mnu_by_number"
        Me.mnu_by_number.Name = "mnu_by_number"
        Me.mnu_by_number.Size = New System.Drawing.Size(174, 22)
        Me.mnu_by_number.Text = "Nach Nummer"
        '
        'mnu_by_diameter
        '
        Me.mnu_by_diameter._controltag = "by diameter"
        Me.mnu_by_diameter._sprachtag = "mnu_by_diameter"
        Me.mnu_by_diameter.Name = "mnu_by_diameter"
        Me.mnu_by_diameter.Size = New System.Drawing.Size(174, 22)
        Me.mnu_by_diameter.Text = "Nach Durchmesser"
        '
        'textbox
        '
        Me.textbox._controltag = ""
        Me.textbox._sprachtag = ""
        Me.textbox.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.textbox.Location = New System.Drawing.Point(0, 48)
        Me.textbox.Name = "textbox"
        Me.textbox.Size = New System.Drawing.Size(80, 21)
        Me.textbox.TabIndex = 448
        Me.textbox.Visible = False
        '
        'dialog_tool_list
        '
        Me._andockposition = Calleza.e_andockpositionen.rechts_oben
        Me._autoclose = False
        Me._sprachtag = "dialog_tool_list"
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(480, 248)
        Me.Controls.Add(Me.textbox)
        Me.Controls.Add(Me.scrollbar)
        Me.Controls.Add(Me.anzeige)
        Me.Controls.Add(Me.menü)
        Me.Name = "dialog_tool_list"
        Me.Text = "Werkzeugliste"
        CType(Me.anzeige, System.ComponentModel.ISupportInitialize).EndInit()
        Me.menü.ResumeLayout(False)
        Me.menü.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents textbox As my_textbox
    Friend WithEvents scrollbar As my_scrollbar
    Friend WithEvents anzeige As System.Windows.Forms.PictureBox
    Friend WithEvents mnu_file As my_MenuItem
    Friend WithEvents mnu_tool_open As my_MenuItem
    Friend WithEvents mnu_tool_save As my_MenuItem
    Friend WithEvents mnu_tools_view As my_MenuItem
    Friend WithEvents menü As System.Windows.Forms.MenuStrip
    Friend WithEvents mnu_sort As my_MenuItem
    Friend WithEvents mnu_by_name As my_MenuItem
    Friend WithEvents mnu_by_number As my_MenuItem
    Friend WithEvents mnu_by_diameter As my_MenuItem
    Friend WithEvents mnu_save_standard As my_MenuItem
    Friend WithEvents mnu_restore_standard As my_MenuItem
End Class
