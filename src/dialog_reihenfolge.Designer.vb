<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_reihenfolge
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_reihenfolge))
        Me.btn_an_ende = New Calleza.callezabutton()
        Me.btn_von_ende = New Calleza.callezabutton()
        Me.btn_automatik = New Calleza.callezabutton()
        Me.btn_von_start = New Calleza.callezabutton()
        Me.btn_an_start = New Calleza.callezabutton()
        Me.nrm_zurücksetzen = New Calleza.callezabutton()
        Me.btn_ok = New Calleza.callezabutton()
        CType(Me.btn_an_ende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_von_ende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_automatik, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_von_start, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_an_start, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nrm_zurücksetzen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_an_ende
        '
        Me.btn_an_ende.a_resourcefile = "img_reihenfolge_r"
        Me.btn_an_ende.a_rotation = 0!
        Me.btn_an_ende.BackgroundImage = CType(resources.GetObject("btn_an_ende.BackgroundImage"), System.Drawing.Image)
        Me.btn_an_ende.Location = New System.Drawing.Point(349, 5)
        Me.btn_an_ende.Name = "btn_an_ende"
        Me.btn_an_ende.Size = New System.Drawing.Size(80, 60)
        Me.btn_an_ende.TabIndex = 1035
        Me.btn_an_ende.TabStop = False
        '
        'btn_von_ende
        '
        Me.btn_von_ende.a_resourcefile = "img_reihenfolge"
        Me.btn_von_ende.a_rotation = 0!
        Me.btn_von_ende.BackgroundImage = CType(resources.GetObject("btn_von_ende.BackgroundImage"), System.Drawing.Image)
        Me.btn_von_ende.Location = New System.Drawing.Point(263, 5)
        Me.btn_von_ende.Name = "btn_von_ende"
        Me.btn_von_ende.Size = New System.Drawing.Size(80, 60)
        Me.btn_von_ende.TabIndex = 1034
        Me.btn_von_ende.TabStop = False
        '
        'btn_automatik
        '
        Me.btn_automatik.a_resourcefile = ""
        Me.btn_automatik.a_rotation = 0!
        Me.btn_automatik.BackgroundImage = CType(resources.GetObject("btn_automatik.BackgroundImage"), System.Drawing.Image)
        Me.btn_automatik.Location = New System.Drawing.Point(177, 5)
        Me.btn_automatik.Name = "btn_automatik"
        Me.btn_automatik.Size = New System.Drawing.Size(80, 60)
        Me.btn_automatik.TabIndex = 1033
        Me.btn_automatik.TabStop = False
        '
        'btn_von_start
        '
        Me.btn_von_start.a_resourcefile = "img_reihenfolge_r"
        Me.btn_von_start.a_rotation = 0!
        Me.btn_von_start.BackgroundImage = CType(resources.GetObject("btn_von_start.BackgroundImage"), System.Drawing.Image)
        Me.btn_von_start.Location = New System.Drawing.Point(91, 5)
        Me.btn_von_start.Name = "btn_von_start"
        Me.btn_von_start.Size = New System.Drawing.Size(80, 60)
        Me.btn_von_start.TabIndex = 1032
        Me.btn_von_start.TabStop = False
        '
        'btn_an_start
        '
        Me.btn_an_start.a_resourcefile = "img_reihenfolge"
        Me.btn_an_start.a_rotation = 0!
        Me.btn_an_start.BackgroundImage = CType(resources.GetObject("btn_an_start.BackgroundImage"), System.Drawing.Image)
        Me.btn_an_start.Location = New System.Drawing.Point(5, 5)
        Me.btn_an_start.Name = "btn_an_start"
        Me.btn_an_start.Size = New System.Drawing.Size(80, 60)
        Me.btn_an_start.TabIndex = 1031
        Me.btn_an_start.TabStop = False
        '
        'nrm_zurücksetzen
        '
        Me.nrm_zurücksetzen.a_resourcefile = "img_reset"
        Me.nrm_zurücksetzen.a_rotation = 0!
        Me.nrm_zurücksetzen.BackgroundImage = CType(resources.GetObject("nrm_zurücksetzen.BackgroundImage"), System.Drawing.Image)
        Me.nrm_zurücksetzen.Location = New System.Drawing.Point(5, 71)
        Me.nrm_zurücksetzen.Name = "nrm_zurücksetzen"
        Me.nrm_zurücksetzen.Size = New System.Drawing.Size(140, 30)
        Me.nrm_zurücksetzen.TabIndex = 1030
        Me.nrm_zurücksetzen.TabStop = False
        '
        'btn_ok
        '
        Me.btn_ok.a_resourcefile = "img_yes"
        Me.btn_ok.a_rotation = 0!
        Me.btn_ok.BackgroundImage = CType(resources.GetObject("btn_ok.BackgroundImage"), System.Drawing.Image)
        Me.btn_ok.Location = New System.Drawing.Point(289, 71)
        Me.btn_ok.Name = "btn_ok"
        Me.btn_ok.Size = New System.Drawing.Size(140, 30)
        Me.btn_ok.TabIndex = 1029
        Me.btn_ok.TabStop = False
        '
        'dialog_reihenfolge
        '
        Me.ClientSize = New System.Drawing.Size(435, 106)
        Me.Controls.Add(Me.btn_an_ende)
        Me.Controls.Add(Me.btn_von_ende)
        Me.Controls.Add(Me.btn_automatik)
        Me.Controls.Add(Me.btn_von_start)
        Me.Controls.Add(Me.btn_an_start)
        Me.Controls.Add(Me.nrm_zurücksetzen)
        Me.Controls.Add(Me.btn_ok)
        Me.Name = "dialog_reihenfolge"
        Me.TopMost = True
        CType(Me.btn_an_ende, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_von_ende, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_automatik, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_von_start, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_an_start, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nrm_zurücksetzen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_ok, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_ok As Calleza.callezabutton
    Friend WithEvents nrm_zurücksetzen As Calleza.callezabutton
    Friend WithEvents btn_an_start As Calleza.callezabutton
    Friend WithEvents btn_von_start As Calleza.callezabutton
    Friend WithEvents btn_automatik As Calleza.callezabutton
    Friend WithEvents btn_von_ende As Calleza.callezabutton
    Friend WithEvents btn_an_ende As Calleza.callezabutton
End Class
