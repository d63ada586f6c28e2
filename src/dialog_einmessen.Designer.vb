<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dialog_einmessen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dialog_einmessen))
        Me.btn_blockmitte_x = New Calleza.callezabutton()
        Me.btn_schräg_x = New Calleza.callezabutton()
        Me.btn_kreismitte = New Calleza.callezabutton()
        Me.btn_messpunkt = New Calleza.callezabutton()
        Me.ct_einmesshilfe = New Calleza.colortext()
        Me.btn_blockmitte_y = New Calleza.callezabutton()
        Me.btn_schräg_y = New Calleza.callezabutton()
        CType(Me.btn_blockmitte_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_schräg_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_kreismitte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_messpunkt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_blockmitte_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.btn_schräg_y, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_blockmitte_x
        '
        Me.btn_blockmitte_x.BackgroundImage = CType(resources.GetObject("btn_blockmitte_x.BackgroundImage"), System.Drawing.Image)
        Me.btn_blockmitte_x.Location = New System.Drawing.Point(160, 357)
        Me.btn_blockmitte_x.Name = "btn_blockmitte_x"
        Me.btn_blockmitte_x.Size = New System.Drawing.Size(46, 46)
        Me.btn_blockmitte_x.TabIndex = 511
        Me.btn_blockmitte_x.TabStop = False
        '
        'btn_schräg_x
        '
        Me.btn_schräg_x.BackgroundImage = CType(resources.GetObject("btn_schräg_x.BackgroundImage"), System.Drawing.Image)
        Me.btn_schräg_x.Location = New System.Drawing.Point(56, 357)
        Me.btn_schräg_x.Name = "btn_schräg_x"
        Me.btn_schräg_x.Size = New System.Drawing.Size(46, 46)
        Me.btn_schräg_x.TabIndex = 510
        Me.btn_schräg_x.TabStop = False
        '
        'btn_kreismitte
        '
        Me.btn_kreismitte.BackgroundImage = CType(resources.GetObject("btn_kreismitte.BackgroundImage"), System.Drawing.Image)
        Me.btn_kreismitte.Location = New System.Drawing.Point(4, 357)
        Me.btn_kreismitte.Name = "btn_kreismitte"
        Me.btn_kreismitte.Size = New System.Drawing.Size(46, 46)
        Me.btn_kreismitte.TabIndex = 509
        Me.btn_kreismitte.TabStop = False
        '
        'btn_messpunkt
        '
        Me.btn_messpunkt.BackgroundImage = CType(resources.GetObject("btn_messpunkt.BackgroundImage"), System.Drawing.Image)
        Me.btn_messpunkt.Location = New System.Drawing.Point(544, 357)
        Me.btn_messpunkt.Name = "btn_messpunkt"
        Me.btn_messpunkt.Size = New System.Drawing.Size(46, 46)
        Me.btn_messpunkt.TabIndex = 512
        Me.btn_messpunkt.TabStop = False
        '
        'ct_einmesshilfe
        '
        Me.ct_einmesshilfe.document = ""
        Me.ct_einmesshilfe.Location = New System.Drawing.Point(6, 6)
        Me.ct_einmesshilfe.Name = "ct_einmesshilfe"
        Me.ct_einmesshilfe.Size = New System.Drawing.Size(584, 345)
        Me.ct_einmesshilfe.TabIndex = 513
        '
        'btn_blockmitte_y
        '
        Me.btn_blockmitte_y.BackgroundImage = CType(resources.GetObject("btn_blockmitte_y.BackgroundImage"), System.Drawing.Image)
        Me.btn_blockmitte_y.Location = New System.Drawing.Point(212, 357)
        Me.btn_blockmitte_y.Name = "btn_blockmitte_y"
        Me.btn_blockmitte_y.Size = New System.Drawing.Size(46, 46)
        Me.btn_blockmitte_y.TabIndex = 514
        Me.btn_blockmitte_y.TabStop = False
        '
        'btn_schräg_y
        '
        Me.btn_schräg_y.BackgroundImage = CType(resources.GetObject("btn_schräg_y.BackgroundImage"), System.Drawing.Image)
        Me.btn_schräg_y.Location = New System.Drawing.Point(108, 357)
        Me.btn_schräg_y.Name = "btn_schräg_y"
        Me.btn_schräg_y.Size = New System.Drawing.Size(46, 46)
        Me.btn_schräg_y.TabIndex = 515
        Me.btn_schräg_y.TabStop = False
        '
        'dialog_einmessen
        '
        Me.ClientSize = New System.Drawing.Size(596, 407)
        Me.Controls.Add(Me.btn_schräg_y)
        Me.Controls.Add(Me.btn_blockmitte_y)
        Me.Controls.Add(Me.ct_einmesshilfe)
        Me.Controls.Add(Me.btn_messpunkt)
        Me.Controls.Add(Me.btn_blockmitte_x)
        Me.Controls.Add(Me.btn_schräg_x)
        Me.Controls.Add(Me.btn_kreismitte)
        Me.Name = "dialog_einmessen"
        CType(Me.btn_blockmitte_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_schräg_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_kreismitte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_messpunkt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_blockmitte_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.btn_schräg_y, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_blockmitte_x As Calleza.callezabutton
    Friend WithEvents btn_schräg_x As Calleza.callezabutton
    Friend WithEvents btn_kreismitte As Calleza.callezabutton
    Friend WithEvents btn_messpunkt As Calleza.callezabutton
    Friend WithEvents ct_einmesshilfe As Calleza.colortext
    Friend WithEvents btn_blockmitte_y As Calleza.callezabutton
    Friend WithEvents btn_schräg_y As Calleza.callezabutton
End Class
