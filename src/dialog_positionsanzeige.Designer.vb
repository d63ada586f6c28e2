<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_controller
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_controller))
        Me.dg_nc = New System.Windows.Forms.DataGridView()
        Me.col_nr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.col_cmd = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.manual_move = New System.Windows.Forms.PictureBox()
        Me.btn_webcam = New Calleza.callezabutton()
        Me.btn_tastatur = New Calleza.callezabutton()
        Me.btn_programmstart = New Calleza.callezabutton()
        Me.bty_nullen = New Calleza.callezabutton()
        Me.btx_nullen = New Calleza.callezabutton()
        Me.btz_nullen = New Calleza.callezabutton()
        Me.bty_kante = New Calleza.callezabutton()
        Me.btn_spindelstart = New Calleza.callezabutton()
        Me.btx_kante = New Calleza.callezabutton()
        Me.edt_command = New Calleza.my_textbox()
        Me.lbl_x = New Calleza.my_Label()
        Me.edt_s = New Calleza.my_textbox()
        Me.lbl_y = New Calleza.my_Label()
        Me.edt_f = New Calleza.my_textbox()
        Me.lbl_z = New Calleza.my_Label()
        Me.edt_z = New Calleza.my_textbox()
        Me.lbl_f = New Calleza.my_Label()
        Me.edt_y = New Calleza.my_textbox()
        Me.lbl_s = New Calleza.my_Label()
        Me.edt_x = New Calleza.my_textbox()
        Me.edt_dummytext = New Calleza.my_textbox()
        CType(Me.dg_nc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.manual_move, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_webcam, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_tastatur, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_programmstart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bty_nullen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btx_nullen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btz_nullen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.bty_kante, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_spindelstart, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btx_kante, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'dg_nc
        '
        Me.dg_nc.AllowUserToAddRows = False
        Me.dg_nc.AllowUserToDeleteRows = False
        Me.dg_nc.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.dg_nc.BackgroundColor = System.Drawing.Color.White
        Me.dg_nc.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dg_nc.ColumnHeadersVisible = False
        Me.dg_nc.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.col_nr, Me.col_cmd})
        Me.dg_nc.Location = New System.Drawing.Point(4, 255)
        Me.dg_nc.MultiSelect = False
        Me.dg_nc.Name = "dg_nc"
        Me.dg_nc.ReadOnly = True
        Me.dg_nc.RowHeadersVisible = False
        Me.dg_nc.Size = New System.Drawing.Size(652, 207)
        Me.dg_nc.TabIndex = 492
        '
        'col_nr
        '
        Me.col_nr.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.col_nr.HeaderText = "Zeile"
        Me.col_nr.Name = "col_nr"
        Me.col_nr.ReadOnly = True
        Me.col_nr.Width = 5
        '
        'col_cmd
        '
        Me.col_cmd.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.col_cmd.HeaderText = "Befehl"
        Me.col_cmd.Name = "col_cmd"
        Me.col_cmd.ReadOnly = True
        '
        'manual_move
        '
        Me.manual_move.BackgroundImage = My.Resources.richtungen
        Me.manual_move.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.manual_move.Location = New System.Drawing.Point(345, 7)
        Me.manual_move.Name = "manual_move"
        Me.manual_move.Size = New System.Drawing.Size(300, 240)
        Me.manual_move.TabIndex = 496
        Me.manual_move.TabStop = False
        '
        'btn_webcam
        '
        Me.btn_webcam.a_resourcefile = "img_cam"
        Me.btn_webcam.a_rotation = 0!
        Me.btn_webcam.BackgroundImage = CType(resources.GetObject("btn_webcam.BackgroundImage"), System.Drawing.Image)
        Me.btn_webcam.Location = New System.Drawing.Point(510, 470)
        Me.btn_webcam.Name = "btn_webcam"
        Me.btn_webcam.Size = New System.Drawing.Size(46, 46)
        Me.btn_webcam.TabIndex = 509
        Me.btn_webcam.TabStop = False
        '
        'btn_tastatur
        '
        Me.btn_tastatur.a_resourcefile = "img_tastatur"
        Me.btn_tastatur.a_rotation = 0!
        Me.btn_tastatur.BackgroundImage = CType(resources.GetObject("btn_tastatur.BackgroundImage"), System.Drawing.Image)
        Me.btn_tastatur.Location = New System.Drawing.Point(560, 470)
        Me.btn_tastatur.Name = "btn_tastatur"
        Me.btn_tastatur.Size = New System.Drawing.Size(46, 46)
        Me.btn_tastatur.TabIndex = 498
        Me.btn_tastatur.TabStop = False
        '
        'btn_programmstart
        '
        Me.btn_programmstart.a_resourcefile = "img_play"
        Me.btn_programmstart.a_rotation = 0!
        Me.btn_programmstart.BackgroundImage = CType(resources.GetObject("btn_programmstart.BackgroundImage"), System.Drawing.Image)
        Me.btn_programmstart.Location = New System.Drawing.Point(610, 469)
        Me.btn_programmstart.Name = "btn_programmstart"
        Me.btn_programmstart.Size = New System.Drawing.Size(46, 46)
        Me.btn_programmstart.TabIndex = 497
        Me.btn_programmstart.TabStop = False
        '
        'bty_nullen
        '
        Me.bty_nullen.a_resourcefile = "img_nullen_x"
        Me.bty_nullen.a_rotation = 90.0!
        Me.bty_nullen.BackgroundImage = CType(resources.GetObject("bty_nullen.BackgroundImage"), System.Drawing.Image)
        Me.bty_nullen.Location = New System.Drawing.Point(245, 55)
        Me.bty_nullen.Name = "bty_nullen"
        Me.bty_nullen.Size = New System.Drawing.Size(46, 46)
        Me.bty_nullen.TabIndex = 495
        Me.bty_nullen.TabStop = False
        '
        'btx_nullen
        '
        Me.btx_nullen.a_resourcefile = "img_nullen_x"
        Me.btx_nullen.a_rotation = 0!
        Me.btx_nullen.BackgroundImage = CType(resources.GetObject("btx_nullen.BackgroundImage"), System.Drawing.Image)
        Me.btx_nullen.Location = New System.Drawing.Point(245, 5)
        Me.btx_nullen.Name = "btx_nullen"
        Me.btx_nullen.Size = New System.Drawing.Size(46, 46)
        Me.btx_nullen.TabIndex = 494
        Me.btx_nullen.TabStop = False
        '
        'btz_nullen
        '
        Me.btz_nullen.a_resourcefile = "img_nullen_z"
        Me.btz_nullen.a_rotation = 0!
        Me.btz_nullen.BackgroundImage = CType(resources.GetObject("btz_nullen.BackgroundImage"), System.Drawing.Image)
        Me.btz_nullen.Location = New System.Drawing.Point(245, 105)
        Me.btz_nullen.Name = "btz_nullen"
        Me.btz_nullen.Size = New System.Drawing.Size(46, 46)
        Me.btz_nullen.TabIndex = 490
        Me.btz_nullen.TabStop = False
        '
        'bty_kante
        '
        Me.bty_kante.a_resourcefile = "img_antasten_x"
        Me.bty_kante.a_rotation = 90.0!
        Me.bty_kante.BackgroundImage = CType(resources.GetObject("bty_kante.BackgroundImage"), System.Drawing.Image)
        Me.bty_kante.Location = New System.Drawing.Point(295, 55)
        Me.bty_kante.Name = "bty_kante"
        Me.bty_kante.Size = New System.Drawing.Size(46, 46)
        Me.bty_kante.TabIndex = 489
        Me.bty_kante.TabStop = False
        '
        'btn_spindelstart
        '
        Me.btn_spindelstart.a_resourcefile = "img_play"
        Me.btn_spindelstart.a_rotation = 0!
        Me.btn_spindelstart.BackgroundImage = CType(resources.GetObject("btn_spindelstart.BackgroundImage"), System.Drawing.Image)
        Me.btn_spindelstart.Location = New System.Drawing.Point(245, 205)
        Me.btn_spindelstart.Name = "btn_spindelstart"
        Me.btn_spindelstart.Size = New System.Drawing.Size(46, 46)
        Me.btn_spindelstart.TabIndex = 488
        Me.btn_spindelstart.TabStop = False
        '
        'btx_kante
        '
        Me.btx_kante.a_resourcefile = "img_antasten_x"
        Me.btx_kante.a_rotation = 0!
        Me.btx_kante.BackgroundImage = CType(resources.GetObject("btx_kante.BackgroundImage"), System.Drawing.Image)
        Me.btx_kante.Location = New System.Drawing.Point(295, 5)
        Me.btx_kante.Name = "btx_kante"
        Me.btx_kante.Size = New System.Drawing.Size(46, 46)
        Me.btx_kante.TabIndex = 487
        Me.btx_kante.TabStop = False
        '
        'edt_command
        '
        Me.edt_command.Font = New System.Drawing.Font("Verdana", 21.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_command.Location = New System.Drawing.Point(5, 470)
        Me.edt_command.Name = "edt_command"
        Me.edt_command.Size = New System.Drawing.Size(501, 43)
        Me.edt_command.TabIndex = 70
        Me.edt_command.TabStop = False
        '
        'lbl_x
        '
        Me.lbl_x.BackColor = System.Drawing.Color.White
        Me.lbl_x.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_x.Location = New System.Drawing.Point(4, 5)
        Me.lbl_x.Name = "lbl_x"
        Me.lbl_x.Size = New System.Drawing.Size(61, 45)
        Me.lbl_x.TabIndex = 60
        Me.lbl_x.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edt_s
        '
        Me.edt_s.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.edt_s.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_s.Location = New System.Drawing.Point(65, 205)
        Me.edt_s.Name = "edt_s"
        Me.edt_s.Size = New System.Drawing.Size(175, 45)
        Me.edt_s.TabIndex = 50
        Me.edt_s.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_y
        '
        Me.lbl_y.BackColor = System.Drawing.Color.White
        Me.lbl_y.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_y.Location = New System.Drawing.Point(4, 55)
        Me.lbl_y.Name = "lbl_y"
        Me.lbl_y.Size = New System.Drawing.Size(61, 45)
        Me.lbl_y.TabIndex = 61
        Me.lbl_y.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edt_f
        '
        Me.edt_f.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.edt_f.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_f.Location = New System.Drawing.Point(65, 155)
        Me.edt_f.Name = "edt_f"
        Me.edt_f.Size = New System.Drawing.Size(175, 45)
        Me.edt_f.TabIndex = 40
        Me.edt_f.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_z
        '
        Me.lbl_z.BackColor = System.Drawing.Color.White
        Me.lbl_z.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_z.Location = New System.Drawing.Point(4, 105)
        Me.lbl_z.Name = "lbl_z"
        Me.lbl_z.Size = New System.Drawing.Size(61, 45)
        Me.lbl_z.TabIndex = 62
        Me.lbl_z.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edt_z
        '
        Me.edt_z.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.edt_z.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_z.Location = New System.Drawing.Point(65, 105)
        Me.edt_z.Name = "edt_z"
        Me.edt_z.Size = New System.Drawing.Size(175, 45)
        Me.edt_z.TabIndex = 30
        Me.edt_z.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_f
        '
        Me.lbl_f.BackColor = System.Drawing.Color.White
        Me.lbl_f.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_f.Location = New System.Drawing.Point(4, 155)
        Me.lbl_f.Name = "lbl_f"
        Me.lbl_f.Size = New System.Drawing.Size(61, 45)
        Me.lbl_f.TabIndex = 63
        Me.lbl_f.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edt_y
        '
        Me.edt_y.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.edt_y.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_y.Location = New System.Drawing.Point(65, 55)
        Me.edt_y.Name = "edt_y"
        Me.edt_y.Size = New System.Drawing.Size(175, 45)
        Me.edt_y.TabIndex = 20
        Me.edt_y.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lbl_s
        '
        Me.lbl_s.BackColor = System.Drawing.Color.White
        Me.lbl_s.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_s.Location = New System.Drawing.Point(4, 205)
        Me.lbl_s.Name = "lbl_s"
        Me.lbl_s.Size = New System.Drawing.Size(61, 45)
        Me.lbl_s.TabIndex = 64
        Me.lbl_s.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'edt_x
        '
        Me.edt_x.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.edt_x.Font = New System.Drawing.Font("Verdana", 27.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.edt_x.Location = New System.Drawing.Point(64, 5)
        Me.edt_x.Name = "edt_x"
        Me.edt_x.Size = New System.Drawing.Size(175, 45)
        Me.edt_x.TabIndex = 10
        Me.edt_x.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'edt_dummytext
        '
        Me.edt_dummytext.Location = New System.Drawing.Point(622, 392)
        Me.edt_dummytext.Name = "edt_dummytext"
        Me.edt_dummytext.Size = New System.Drawing.Size(18, 25)
        Me.edt_dummytext.TabIndex = 499
        '
        'dialog_controller
        '
        Me.ClientSize = New System.Drawing.Size(661, 520)
        Me.Controls.Add(Me.btn_webcam)
        Me.Controls.Add(Me.btn_tastatur)
        Me.Controls.Add(Me.btn_programmstart)
        Me.Controls.Add(Me.manual_move)
        Me.Controls.Add(Me.bty_nullen)
        Me.Controls.Add(Me.btx_nullen)
        Me.Controls.Add(Me.dg_nc)
        Me.Controls.Add(Me.btz_nullen)
        Me.Controls.Add(Me.bty_kante)
        Me.Controls.Add(Me.btn_spindelstart)
        Me.Controls.Add(Me.btx_kante)
        Me.Controls.Add(Me.edt_command)
        Me.Controls.Add(Me.lbl_x)
        Me.Controls.Add(Me.edt_s)
        Me.Controls.Add(Me.lbl_y)
        Me.Controls.Add(Me.edt_f)
        Me.Controls.Add(Me.lbl_z)
        Me.Controls.Add(Me.edt_z)
        Me.Controls.Add(Me.lbl_f)
        Me.Controls.Add(Me.edt_y)
        Me.Controls.Add(Me.lbl_s)
        Me.Controls.Add(Me.edt_x)
        Me.Controls.Add(Me.edt_dummytext)
        Me.Name = "dialog_controller"
        CType(Me.dg_nc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.manual_move, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_webcam, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_tastatur, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_programmstart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bty_nullen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btx_nullen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btz_nullen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.bty_kante, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_spindelstart, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btx_kante, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_x As Calleza.my_Label
    Friend WithEvents edt_s As Calleza.my_textbox
    Friend WithEvents lbl_y As Calleza.my_Label
    Friend WithEvents edt_f As Calleza.my_textbox
    Friend WithEvents lbl_z As Calleza.my_Label
    Friend WithEvents edt_z As Calleza.my_textbox
    Friend WithEvents lbl_f As Calleza.my_Label
    Friend WithEvents edt_y As Calleza.my_textbox
    Friend WithEvents lbl_s As Calleza.my_Label
    Friend WithEvents edt_x As Calleza.my_textbox
    Friend WithEvents edt_command As Calleza.my_textbox
    Friend WithEvents btx_kante As Calleza.callezabutton
    Friend WithEvents btn_spindelstart As Calleza.callezabutton
    Friend WithEvents bty_kante As Calleza.callezabutton
    Friend WithEvents btz_nullen As Calleza.callezabutton
    Friend WithEvents dg_nc As System.Windows.Forms.DataGridView
    Friend WithEvents bty_nullen As Calleza.callezabutton
    Friend WithEvents btx_nullen As Calleza.callezabutton
    Friend WithEvents manual_move As System.Windows.Forms.PictureBox
    Friend WithEvents col_nr As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents col_cmd As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents btn_programmstart As Calleza.callezabutton
    Friend WithEvents btn_tastatur As Calleza.callezabutton
    Friend WithEvents edt_dummytext As Calleza.my_textbox
    Friend WithEvents btn_webcam As Calleza.callezabutton

End Class
