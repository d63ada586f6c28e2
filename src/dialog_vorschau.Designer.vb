<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_vorschau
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_vorschau))
        Me.simtimer = New System.Windows.Forms.Timer(Me.components)
        Me.lbl_länge = New my_Label()
        Me.lbl_zeit = New my_Label()
        Me.btn_slower = New Calleza.callezabutton()
        Me.btn_faster = New Calleza.callezabutton()
        Me.btn_play = New Calleza.callezabutton()
        Me.ud_position = New Calleza.updown()
        Me.btn_ok = New Calleza.callezabutton()
        Me.btn_vorschau_zurück = New Calleza.callezabutton()
        Me.btn_vorschau_links = New Calleza.callezabutton()
        Me.btn_vorschau_vor = New Calleza.callezabutton()
        Me.btn_vorschau_rechts = New Calleza.callezabutton()
        Me.btn_vorschau_drehen = New Calleza.callezabutton()
        CType(Me.btn_slower, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_faster, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_play, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_vorschau_zurück, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_vorschau_links, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_vorschau_vor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_vorschau_rechts, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_vorschau_drehen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'simtimer
        '
        Me.simtimer.Interval = 200
        '
        'lbl_länge
        '
        Me.lbl_länge.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_länge.Location = New System.Drawing.Point(5, 5)
        Me.lbl_länge.Name = "lbl_länge"
        Me.lbl_länge.Size = New System.Drawing.Size(145, 24)
        Me.lbl_länge.TabIndex = 93
        Me.lbl_länge.Text = "länge"
        Me.lbl_länge.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_zeit
        '
        Me.lbl_zeit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_zeit.Location = New System.Drawing.Point(5, 30)
        Me.lbl_zeit.Name = "lbl_zeit"
        Me.lbl_zeit.Size = New System.Drawing.Size(145, 24)
        Me.lbl_zeit.TabIndex = 1015
        Me.lbl_zeit.Text = "zeit"
        Me.lbl_zeit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btn_slower
        '
        Me.btn_slower.a_resourcefile = "img_faster"
        Me.btn_slower.a_rotation = 180.0!
        Me.btn_slower.BackgroundImage = CType(resources.GetObject("btn_slower.BackgroundImage"), System.Drawing.Image)
        Me.btn_slower.Location = New System.Drawing.Point(5, 205)
        Me.btn_slower.Name = "btn_slower"
        Me.btn_slower.Size = New System.Drawing.Size(46, 46)
        Me.btn_slower.TabIndex = 1018
        Me.btn_slower.TabStop = False
        '
        'btn_faster
        '
        Me.btn_faster.a_resourcefile = "img_faster"
        Me.btn_faster.a_rotation = 0.0!
        Me.btn_faster.BackgroundImage = CType(resources.GetObject("btn_faster.BackgroundImage"), System.Drawing.Image)
        Me.btn_faster.Location = New System.Drawing.Point(105, 205)
        Me.btn_faster.Name = "btn_faster"
        Me.btn_faster.Size = New System.Drawing.Size(46, 46)
        Me.btn_faster.TabIndex = 1017
        Me.btn_faster.TabStop = False
        '
        'btn_play
        '
        Me.btn_play.a_resourcefile = "img_play"
        Me.btn_play.a_rotation = 0.0!
        Me.btn_play.BackgroundImage = CType(resources.GetObject("btn_play.BackgroundImage"), System.Drawing.Image)
        Me.btn_play.Location = New System.Drawing.Point(55, 205)
        Me.btn_play.Name = "btn_play"
        Me.btn_play.Size = New System.Drawing.Size(46, 46)
        Me.btn_play.TabIndex = 1016
        Me.btn_play.TabStop = False
        '
        'ud_position
        '
        Me.ud_position.a_automatik = False
        Me.ud_position.a_Liste = False
        Me.ud_position.a_max = 3.402823E+38!
        Me.ud_position.a_min = 0.0!
        Me.ud_position.a_reihenfolgefeld = False
        Me.ud_position.a_standard = 0.0!
        Me.ud_position.a_textboxgröße = 80
        Me.ud_position.a_unit = Calleza.units.einheit.länge
        Me.ud_position.BackColor = System.Drawing.Color.White
        Me.ud_position.Location = New System.Drawing.Point(5, 255)
        Me.ud_position.Margin = New System.Windows.Forms.Padding(5)
        Me.ud_position.Name = "ud_position"
        Me.ud_position.Size = New System.Drawing.Size(145, 25)
        Me.ud_position.TabIndex = 1019
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0.0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(5, 280)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(145, 30)
        Me.btn_ok.TabIndex = 1020
        Me.btn_ok.TabStop = False
        '
        'btn_vorschau_zurück
        '
        Me.btn_vorschau_zurück.a_resourcefile = "img_arrow"
        Me.btn_vorschau_zurück.a_rotation = -90.0!
        Me.btn_vorschau_zurück.BackgroundImage = CType(resources.GetObject("btn_vorschau_zurück.BackgroundImage"), System.Drawing.Image)
        Me.btn_vorschau_zurück.Location = New System.Drawing.Point(55, 155)
        Me.btn_vorschau_zurück.Name = "btn_vorschau_zurück"
        Me.btn_vorschau_zurück.Size = New System.Drawing.Size(46, 46)
        Me.btn_vorschau_zurück.TabIndex = 1025
        Me.btn_vorschau_zurück.TabStop = False
        '
        'btn_vorschau_links
        '
        Me.btn_vorschau_links.a_resourcefile = "img_arrow"
        Me.btn_vorschau_links.a_rotation = 180.0!
        Me.btn_vorschau_links.BackgroundImage = CType(resources.GetObject("btn_vorschau_links.BackgroundImage"), System.Drawing.Image)
        Me.btn_vorschau_links.Location = New System.Drawing.Point(5, 105)
        Me.btn_vorschau_links.Name = "btn_vorschau_links"
        Me.btn_vorschau_links.Size = New System.Drawing.Size(46, 46)
        Me.btn_vorschau_links.TabIndex = 1022
        Me.btn_vorschau_links.TabStop = False
        '
        'btn_vorschau_vor
        '
        Me.btn_vorschau_vor.a_resourcefile = "img_arrow"
        Me.btn_vorschau_vor.a_rotation = 90.0!
        Me.btn_vorschau_vor.BackgroundImage = CType(resources.GetObject("btn_vorschau_vor.BackgroundImage"), System.Drawing.Image)
        Me.btn_vorschau_vor.Location = New System.Drawing.Point(55, 55)
        Me.btn_vorschau_vor.Name = "btn_vorschau_vor"
        Me.btn_vorschau_vor.Size = New System.Drawing.Size(46, 46)
        Me.btn_vorschau_vor.TabIndex = 1024
        Me.btn_vorschau_vor.TabStop = False
        '
        'btn_vorschau_rechts
        '
        Me.btn_vorschau_rechts.a_resourcefile = "img_arrow"
        Me.btn_vorschau_rechts.a_rotation = 0.0!
        Me.btn_vorschau_rechts.BackgroundImage = CType(resources.GetObject("btn_vorschau_rechts.BackgroundImage"), System.Drawing.Image)
        Me.btn_vorschau_rechts.Location = New System.Drawing.Point(105, 105)
        Me.btn_vorschau_rechts.Name = "btn_vorschau_rechts"
        Me.btn_vorschau_rechts.Size = New System.Drawing.Size(46, 46)
        Me.btn_vorschau_rechts.TabIndex = 1023
        Me.btn_vorschau_rechts.TabStop = False
        '
        'btn_vorschau_drehen
        '
        Me.btn_vorschau_drehen.a_resourcefile = "img_drehen"
        Me.btn_vorschau_drehen.a_rotation = 0.0!
        Me.btn_vorschau_drehen.BackgroundImage = CType(resources.GetObject("btn_vorschau_drehen.BackgroundImage"), System.Drawing.Image)
        Me.btn_vorschau_drehen.Location = New System.Drawing.Point(55, 105)
        Me.btn_vorschau_drehen.Name = "btn_vorschau_drehen"
        Me.btn_vorschau_drehen.Size = New System.Drawing.Size(46, 46)
        Me.btn_vorschau_drehen.TabIndex = 1021
        Me.btn_vorschau_drehen.TabStop = False
        '
        'dialog_vorschau
        '
        Me.ClientSize = New System.Drawing.Size(156, 313)
        Me.Controls.Add(Me.btn_vorschau_zurück)
        Me.Controls.Add(Me.btn_vorschau_links)
        Me.Controls.Add(Me.btn_vorschau_vor)
        Me.Controls.Add(Me.btn_vorschau_rechts)
        Me.Controls.Add(Me.btn_vorschau_drehen)
        Me.Controls.Add(Me.btn_ok)
        Me.Controls.Add(Me.ud_position)
        Me.Controls.Add(Me.btn_slower)
        Me.Controls.Add(Me.btn_faster)
        Me.Controls.Add(Me.btn_play)
        Me.Controls.Add(Me.lbl_zeit)
        Me.Controls.Add(Me.lbl_länge)
        Me.Name = "dialog_vorschau"
        Me.TopMost = True
        CType(Me.btn_slower, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_faster, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_play, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_vorschau_zurück, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_vorschau_links, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_vorschau_vor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_vorschau_rechts, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_vorschau_drehen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_länge As my_Label
    Friend WithEvents simtimer As System.Windows.Forms.Timer
    Friend WithEvents lbl_zeit As my_Label
    Friend WithEvents btn_play As callezabutton
    Friend WithEvents btn_faster As callezabutton
    Friend WithEvents btn_slower As callezabutton
    Friend WithEvents ud_position As updown
    Friend WithEvents btn_ok As callezabutton
    Friend WithEvents btn_vorschau_zurück As callezabutton
    Friend WithEvents btn_vorschau_links As callezabutton
    Friend WithEvents btn_vorschau_vor As callezabutton
    Friend WithEvents btn_vorschau_rechts As callezabutton
    Friend WithEvents btn_vorschau_drehen As callezabutton
End Class
